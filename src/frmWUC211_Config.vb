' Declares the controls of a configuration window as fields of a designer-generated partial Form
' class: grid columns, group boxes, numeric inputs, combo boxes, check boxes, radio buttons, text
' boxes and buttons. WithEvents lets methods of this class bind to the controls' events through
' Handles clauses, and Friend exposes the fields to the rest of the assembly. Each field holds
' Nothing until a control instance is assigned to it, so touching one before then raises a
' NullReferenceException.
Imports DevExpress
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These three fields hold grid column definitions, not cells. Reassigning a WithEvents field
    ''' moves any Handles-bound handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLINI_XS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLINO_XS As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The controls ending in 2 repeat the set ending in 1 one-for-one. Keep both sets matching
    ''' when editing either.
    ''' </summary>
    Friend WithEvents gbTipoRetransmissao2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' NumericUpDown values are Decimal. Values the user enters are clamped to the control's
    ''' Minimum and Maximum, but assigning an out-of-range Value in code throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents nUpDwnLLow2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDwnLHigh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex as -1 when nothing is selected, so code reading these must
    ''' handle that case.
    ''' </summary>
    Friend WithEvents cmbTRReferencia2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTRFaixa2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDwnSpan2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDwnZero2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDwnVSeg2Low As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' These six buttons are DevExpress SimpleButton rather than WinForms Button, so the form needs
    ''' the DevExpress XtraEditors assembly referenced to compile and load.
    ''' </summary>
    Friend WithEvents cmdOrdenarDecrescenteLINOUT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLINOUT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLININ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLININ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLine As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddLineDown As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' These two are standard WinForms Buttons, unlike the SimpleButton fields above, so their
    ''' Click events come from System.Windows.Forms.Button.
    ''' </summary>
    Friend WithEvents cmd_MoveDownLine As System.Windows.Forms.Button
    Friend WithEvents cmd_MoveUPLine As System.Windows.Forms.Button
    ''' <summary>
    ''' RadioButtons that share a parent container clear each other when AutoCheck is left on.
    ''' </summary>
    Friend WithEvents optTempK As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nUpDwnVSeg1High As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nUpDwnVSeg2High As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' With ThreeState off, a CheckBox only reports Checked or Unchecked.
    ''' </summary>
    Friend WithEvents chkHabVS2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkHabVS1 As System.Windows.Forms.CheckBox
    Friend WithEvents gbConfigRele As System.Windows.Forms.GroupBox
    Friend WithEvents configRele As System.Windows.Forms.CheckBox
    Friend WithEvents gbLinAnaGrafico As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLinAnaGrafico As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents radioFatorSubLINO As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiLINO As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorMulLINO As System.Windows.Forms.RadioButton
    Friend WithEvents cmdFatorMulLINO As System.Windows.Forms.Button
    ''' <summary>
    ''' Text is a String, so any factor typed here must be parsed before use, and the reader has to
    ''' handle empty or non-numeric input.
    ''' </summary>
    Friend WithEvents txtFatorMulLINO As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents gbFatorMulXS As System.Windows.Forms.GroupBox
    Friend WithEvents radioFatorSubLINI As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiLINI As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorMulLINI As System.Windows.Forms.RadioButton
    Friend WithEvents cmdFatorMulLINI As System.Windows.Forms.Button
    Friend WithEvents txtFatorMulLINI As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label

End Class
