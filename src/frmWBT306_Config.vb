' Declares, as fields of a designer-generated partial form class, the controls of a configuration
' window: numeric inputs, radio-button sets picking multiply, subtract or add for RS and for XS,
' timing inputs and readouts for a cleaning cycle, on and off buttons, grid columns and a track
' bar with its label and group box. Every control is a Friend WithEvents field, so handler methods
' can bind to it with Handles clauses. Assigning a new instance to such a field moves those
' handlers onto that instance.
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.Compatibility
Imports AxMSWinsockLib
Imports MathNet.Numerics
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.Math
Imports System.Xml.Serialization
Imports DevExpress.XtraTab
Imports Nevron.Chart

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents nDUDA2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nDUDA1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' A RadioButton only unchecks the RadioButtons in its own container. The RS and XS choices can
    ''' therefore stay independent only if each set sits in a separate container.
    ''' </summary>
    Friend WithEvents radioFatorMulRS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorSubRS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiRS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorSubXS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiXS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorMulXS As System.Windows.Forms.RadioButton
    Friend WithEvents gbBrixLimp As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbTempDescongelar As System.Windows.Forms.Label
    Friend WithEvents gbLimp As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These two buttons come as a pair. Code that handles their clicks can be found through
    ''' Handles btnLiga.Click and Handles btnDesliga.Click.
    ''' </summary>
    Friend WithEvents btnDesliga As System.Windows.Forms.Button
    Friend WithEvents btnLiga As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lbIntervalo As System.Windows.Forms.Label
    Friend WithEvents lbInje As System.Windows.Forms.Label
    Friend WithEvents cmbAutoManual As System.Windows.Forms.ComboBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal bounded by Minimum and Maximum. Setting it outside that
    ''' range throws ArgumentOutOfRangeException, so these spinners cannot take arbitrary numbers.
    ''' </summary>
    Friend WithEvents nUpDownIntervalo As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDownInjec As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDownTempDescongelar As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbRele2 As System.Windows.Forms.Label
    Friend WithEvents lbRele1 As System.Windows.Forms.Label
    Friend WithEvents gbTempLimpeza As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbTempDesc As System.Windows.Forms.Label
    Friend WithEvents lbTempInj As System.Windows.Forms.Label
    Friend WithEvents lbTempIntervalo As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is a String. Any timing read from these boxes must be parsed, and empty or
    ''' non-numeric text has to be handled.
    ''' </summary>
    Friend WithEvents txtTempDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtTempInj As System.Windows.Forms.TextBox
    Friend WithEvents txtTempIntervalo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The grid columns come in pairs, LINI and LINO, one pair for XS and one for RS, each next to
    ''' a parameter column.
    ''' </summary>
    Friend WithEvents ColParam As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLINI_XS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLINO_XS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLINI_RS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLINO_RS As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' TrackBar.Value is an Integer bounded by Minimum and Maximum. An assignment outside that
    ''' range throws ArgumentOutOfRangeException instead of being clamped.
    ''' </summary>
    Friend WithEvents trbRetVal As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' lblRetVal sits beside trbRetVal. Showing its value here needs code that updates the label
    ''' whenever the track bar's value changes.
    ''' </summary>
    Friend WithEvents lblRetVal As System.Windows.Forms.Label
    Friend WithEvents gbRetVal As System.Windows.Forms.GroupBox
    Friend WithEvents dwlSRET As System.Windows.Forms.Button



End Class
