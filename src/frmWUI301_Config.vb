''' <summary>
''' Declares a class visible only within its assembly; this declaration adds no members.
''' </summary>
Friend Class frmWUI301_Config

End Class
