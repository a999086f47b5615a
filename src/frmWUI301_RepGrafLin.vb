''' <summary>
''' Declares a class with no members of its own, visible only within this assembly.
''' </summary>
Friend Class frmWUI301_RepGrafLin

End Class
