<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dtpDataInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDataFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTimeInicial As System.Windows.Forms.Label
    Friend WithEvents lblTimeFinal As System.Windows.Forms.Label
    Friend WithEvents lblDuracao As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Friend WithEvents cmdParar As System.Windows.Forms.Button
    Friend WithEvents cmdIniciar As System.Windows.Forms.Button
    Friend WithEvents optDias As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras As System.Windows.Forms.RadioButton
    Friend WithEvents optMinutos As System.Windows.Forms.RadioButton
    Friend WithEvents nUDMinutos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDHoras As System.Windows.Forms.NumericUpDown
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents chkShowScale As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanal1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal0 As System.Windows.Forms.TextBox
    Friend WithEvents chkCanal0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTemp As System.Windows.Forms.TextBox
    Friend WithEvents ChkCanal3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanal3 As System.Windows.Forms.TextBox
    Friend WithEvents chkCanal2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanal2 As System.Windows.Forms.TextBox
    Friend WithEvents ChkCanal4 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanal4 As System.Windows.Forms.TextBox
    Friend WithEvents chkTemp As System.Windows.Forms.CheckBox
End Class
