<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWBT306_Chart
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
    Friend WithEvents chkShowScale As System.Windows.Forms.CheckBox
    Friend WithEvents gbTools As System.Windows.Forms.GroupBox
    Friend WithEvents gbPenas As System.Windows.Forms.GroupBox
    Friend WithEvents chkTAMB As System.Windows.Forms.CheckBox
    Friend WithEvents txtTAMB As System.Windows.Forms.TextBox
    Friend WithEvents chkCanalRS As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanalRS As System.Windows.Forms.TextBox
    Friend WithEvents chkCanalCorrente As System.Windows.Forms.CheckBox
    Friend WithEvents chkRSLin As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanalXSLin As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanalXS As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanalXS As System.Windows.Forms.TextBox
    Friend WithEvents txtXSLin As System.Windows.Forms.TextBox
    Friend WithEvents txtCanalCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtRSLin As System.Windows.Forms.TextBox
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents chkMeta As System.Windows.Forms.CheckBox
    Friend WithEvents txtMeta As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdPausarTrend As System.Windows.Forms.Button
    Private m_Chart As Nevron.Chart.NChart
    Private m_RedAxis As Nevron.Chart.NAxis
    Private m_GreenAxis As Nevron.Chart.NAxis
    Private m_BlueAxis As Nevron.Chart.NAxis
    Private m_VioletAxis As Nevron.Chart.NAxis
    Private m_BrownAxis As Nevron.Chart.NAxis
    Private m_OrangeAxis As Nevron.Chart.NAxis
    Private m_TurquoiseAxis As Nevron.Chart.NAxis
    Private NlineCanalXS As Nevron.Chart.NLineSeries
    Private NlineCanalXSLin As Nevron.Chart.NLineSeries
    Private NlineRSLin As Nevron.Chart.NLineSeries
    Private NlineMETA As Nevron.Chart.NLineSeries
    Private NlineCanalCorrente As Nevron.Chart.NLineSeries
    Private NlineCanalRS As Nevron.Chart.NLineSeries
    Private NlineTAMB As Nevron.Chart.NLineSeries
    Private m_DateTimeScale As Nevron.Chart.NDateTimeScaleConfigurator
    Private dataBindingManager As Nevron.Chart.NDataBindingManager
    Private dtDataInicial As Date
    Private dtTimeInicial As Date
    Private dtDataFinal As Date
    Private dtTimeFinal As Date
    Private m_HorizontalAxisCursor As Nevron.Chart.NAxisCursor
    Private m_VerticalAxisCursor As Nevron.Chart.NAxisCursor
    Private m_DataCursorTool As Nevron.Chart.WinForm.NDataCursorTool
    Private m_DataZoomTool As Nevron.Chart.WinForm.NDataZoomTool
    Private primaryXAxis As Nevron.Chart.NAxis
    Private primaryYAxis As Nevron.Chart.NAxis
    Private axis As Nevron.Chart.NAxis
    Private axisY As Nevron.Chart.NAxis
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents lbTempDesc As Label
    Friend WithEvents lbTempInj As Label
    Friend WithEvents lbTempIntervalo As Label
    Friend WithEvents txtTempDesc As TextBox
    Friend WithEvents txtTempInj As TextBox
    Friend WithEvents txtTempIntervalo As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
End Class
