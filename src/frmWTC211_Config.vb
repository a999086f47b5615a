' Holds, as fields of a designer-generated partial form class, the controls for per-channel
' settings, a relay output grid and relay reset options. Every control is Friend WithEvents, so
' code in the same assembly can reach it directly, and any method with a Handles clause on it is
' attached each time the field is assigned. Until assigned, each field is Nothing.
Imports VB = Microsoft.VisualBasic
Imports MathNet.Numerics.LinearAlgebra.Double
Imports MathNet.Numerics
Imports MathNet.Numerics.LinearAlgebra
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWTC211_Config
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents nUpDowA2TEspera2_C4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA1TEspera2_C4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA2TEspera2_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA1TEspera2_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls on a tab page are only visible while that page is the selected tab, but they exist
    ''' and keep their values either way.
    ''' </summary>
    Friend WithEvents tabRele As System.Windows.Forms.TabPage
    Friend WithEvents gbSaida As System.Windows.Forms.GroupBox
    Friend WithEvents dgViewSaida As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Canal As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A combo-box column accepts only cell values found in its Items or data source; any other
    ''' value raises the grid's DataError event.
    ''' </summary>
    Friend WithEvents Alarme_1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Alarme_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons under one parent container uncheck each other automatically, so each relay's
    ''' pair of reset options needs its own container to stay independent of the other relay's pair.
    ''' </summary>
    Friend WithEvents optTipoResetRele2_ChaveFrontal As System.Windows.Forms.RadioButton
    Friend WithEvents optTipoResetRele2_CondAlarm As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optTipoResetRele1_ChaveFrontal As System.Windows.Forms.RadioButton
    Friend WithEvents optTipoResetRele1_CondAlarm As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Value outside the control's Minimum to Maximum range throws
    ''' ArgumentOutOfRangeException, so a loaded setting outside that range fails rather than being
    ''' clamped.
    ''' </summary>
    Friend WithEvents nUDFiltroEntrada_C1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nUDFiltroEntrada_C2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents nUDFiltroEntrada_C3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents nUDFiltroEntrada_C4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents nUDFiltroEntrada_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents optTempK_C1 As System.Windows.Forms.RadioButton

End Class
