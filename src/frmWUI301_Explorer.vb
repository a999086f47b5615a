''' <summary>
''' Declares the class with an empty body, adding no members here.
''' </summary>
Class frmWUI301_Explorer

End Class
