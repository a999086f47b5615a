' Declares a Windows Forms form class, adding no members itself.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility

''' <summary>
''' Friend access limits this form to its own assembly.
''' </summary>
Friend Class frmWUI301_Explorer
    Inherits System.Windows.Forms.Form

End Class
