' Declares part of a Windows Forms form: the designer's component container and control fields,
' all declared WithEvents so methods of the class can handle their events through Handles clauses.
Imports System
Imports System.String
Imports System.Windows.Forms

Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly read or set this text box directly.
    ''' </summary>
    Friend WithEvents txtTotSP_Al1 As System.Windows.Forms.TextBox
    Friend WithEvents optDesabilitaTotDig As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents optModoContador As System.Windows.Forms.RadioButton
    Friend WithEvents optModoTotalizador As System.Windows.Forms.RadioButton

End Class
