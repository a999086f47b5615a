''' <summary>
''' Declares this class with an empty body, adding no members or behavior.
''' </summary>
Class frmWUI301_Calibracao

End Class
