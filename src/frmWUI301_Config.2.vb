''' <summary>
''' Declares the class with an empty body, adding no members or behavior.
''' </summary>
Class frmWUI301_Config

End Class
