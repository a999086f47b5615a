' Declares the controls of this Windows Forms form as Friend WithEvents fields, so other code in
' the assembly can reach them and methods can bind to their events through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles-clause
    ''' bindings from the old control to the new one.
    ''' </summary>
    Friend WithEvents tabMudarWUC401 As System.Windows.Forms.TabPage
    Friend WithEvents gbTrocaWUC401 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons clear each other only within one parent container, so these four form a single
    ''' choice only if they share one.
    ''' </summary>
    Friend WithEvents optWUC401_BV As System.Windows.Forms.RadioButton
    Friend WithEvents optWUC401_BI As System.Windows.Forms.RadioButton
    Friend WithEvents optWUC401_AV As System.Windows.Forms.RadioButton
    Friend WithEvents optWUC401_AI As System.Windows.Forms.RadioButton
    Friend WithEvents txtWUC401_Atual As System.Windows.Forms.TextBox
    Friend WithEvents cmdSendCmdTrocaWUC401 As System.Windows.Forms.Button
    Friend WithEvents dgCalibSaidas As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Holding each column as a field lets code reach it by name rather than by its position in the
    ''' grid's column list.
    ''' </summary>
    Friend WithEvents colEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSaida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
    Friend WithEvents gbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbInfoSerial As System.Windows.Forms.Label
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label

#Region "Variables"
#End Region

End Class
