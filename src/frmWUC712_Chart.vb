' Declares the state of a Windows Forms window that plots channel data on a Nevron chart:
' per-channel check boxes, text boxes and unit labels, and the chart, axes, line series, time
' range, cursor, zoom and print objects. The class holds fields only, and each one is Nothing (or
' False, or the minimum DateTime) until assigned.
Imports System.Drawing.Printing
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Follows the usual designer pattern of a container for the form's non-visual components, and
    ''' is Nothing until created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Sixteen channel check boxes, numbered 1 through 16; WithEvents lets handlers bind to their
    ''' events through Handles clauses.
    ''' </summary>
    Friend WithEvents chkCanal_16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_11 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Only ten unit labels and ten text boxes are declared, so channels 11 through 16 have a check
    ''' box but no matching text box or label.
    ''' </summary>
    Friend WithEvents lblUnit_4 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_10 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_9 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_8 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_7 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_6 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_5 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_3 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_2 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_1 As System.Windows.Forms.Label
    Friend WithEvents txtCanal_10 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_9 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_1 As System.Windows.Forms.TextBox
    Friend WithEvents chkCanal_10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' At class level, Dim fields in a Class are Private, the same as the fields declared with
    ''' Private.
    ''' </summary>
    Dim m_Chart As NChart

    ''' <summary>
    ''' Three separate axes let series with different value ranges share one chart.
    ''' </summary>
    Dim m_RedAxis As NAxis
    Dim m_GreenAxis As NAxis
    Dim m_BlueAxis As NAxis

    ''' <summary>
    ''' Configures the chart's horizontal scale for DateTime values.
    ''' </summary>
    Dim m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As NDataBindingManager


    ''' <summary>
    ''' Nineteen line series are declared in all: these two, one per channel for the sixteen
    ''' channels, and one more at the end.
    ''' </summary>
    Dim NlineEntrada As NLineSeries
    Dim NlineSaida As NLineSeries

    Dim NlineCanal1 As NLineSeries
    Dim NlineCanal2 As NLineSeries
    Dim NlineCanal3 As NLineSeries
    Dim NlineCanal4 As NLineSeries
    Dim NlineCanal5 As NLineSeries
    Dim NlineCanal6 As NLineSeries
    Dim NlineCanal7 As NLineSeries
    Dim NlineCanal8 As NLineSeries
    Dim NlineCanal9 As NLineSeries
    Dim NlineCanal10 As NLineSeries
    Dim NlineCanal11 As NLineSeries
    Dim NlineCanal12 As NLineSeries
    Dim NlineCanal13 As NLineSeries
    Dim NlineCanal14 As NLineSeries
    Dim NlineCanal15 As NLineSeries
    Dim NlineCanal16 As NLineSeries
    Dim NlineTempAmb As NLineSeries

    ''' <summary>
    ''' The start and end of the range each use two DateTime fields, one for the date and one for
    ''' the time.
    ''' </summary>
    Private dtDataInicial As System.DateTime
    Private dtTimeInicial As System.DateTime

    Private dtDataFinal As System.DateTime
    Private dtTimeFinal As System.DateTime

    ''' <summary>
    ''' A horizontal and a vertical cursor, with data-cursor and zoom tools, for reading and zooming
    ''' the chart.
    ''' </summary>
    Dim m_HorizontalAxisCursor As NAxisCursor
    Dim m_VerticalAxisCursor As NAxisCursor
    Dim m_DataCursorTool As NDataCursorTool
    Dim m_DataZoomTool As NDataZoomTool

    Dim primaryXAxis As NAxis
    Dim primaryYAxis As NAxis

    Dim axis As NAxis
    Dim axisY As NAxis

    ''' <summary>
    ''' Both flags start as False.
    ''' </summary>
    Dim fblnControlChart As Boolean  'para controlar se o chat ta enchendo ou não
    Dim fblnCameFromScroll As Boolean 'para controlar se o incremento da dtd = FROMSCROLL

    ''' <summary>
    ''' Imports System.Drawing.Printing makes the partly qualified type name here optional.
    ''' </summary>
    Private m_PrintDocument As Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Public arrays of the channel controls, allowing index-based access instead of the numbered
    ''' fields.
    ''' </summary>
    Public fArrayOfCheckBox As CheckBox()
    Public fArrayOfTextBox As TextBox()
    Public fArrayOfUnitLabel As Label()

End Class
