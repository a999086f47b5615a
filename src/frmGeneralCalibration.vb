' Declares, as fields of a designer-marked partial form class, its controls: text boxes and
' buttons, a two-column grid inside a group box, an information group, and a login group with user
' and password boxes. It also declares three arrays with no size, and Option Explicit On makes
' every variable in the file need a declaration.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods of this class handle these controls' events through Handles clauses,
    ''' and Friend makes the controls reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSpanCu10AD As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanCu10 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanCu10 As System.Windows.Forms.Button
    Friend WithEvents gbCu10_Canais As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLerCu10 As System.Windows.Forms.Button
    Friend WithEvents dgCu10_Canais As System.Windows.Forms.DataGridView
    Friend WithEvents dgCu10Column_Canal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgCu10Column_Valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbInfoSerial As System.Windows.Forms.Label
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level makes this field Private, and with no bounds given the array stays
    ''' Nothing until it is assigned or ReDim'd.
    ''' </summary>
    Dim fstrDwlFileDefaultDM() As String

    ''' <summary>
    ''' The unqualified GroupBox relies on a namespace import, unlike the fully qualified types
    ''' above, and this array is also Nothing until sized.
    ''' </summary>
    Dim fArraygbBoxPT100() As GroupBox

    Dim fArraygbBoxCorrente() As GroupBox

End Class
