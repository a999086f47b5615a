' Holds, as fields of a designer-generated form, the controls and Nevron chart objects shared by
' the rest of the partial class. It declares sixteen channel check boxes, ten channel text boxes
' and ten unit labels. For the chart it declares colour-named axes, one line series per channel
' plus extra series, a date-time scale configurator, axis cursors, data cursor and zoom tools, and
' a print document. Every field starts as Nothing, so other code in the class must create or
' assign each one before use.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.GraphicsCore

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Check boxes 11 to 16 have no matching text box or unit label, so only channels 1 to 10 get
    ''' the full set of three controls.
    ''' </summary>
    Friend WithEvents chkCanal_16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_11 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Unit labels are declared out of numeric order, so code that needs them in channel order
    ''' should index fArrayOfUnitLabel rather than rely on declaration order.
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
    ''' <summary>
    ''' Text boxes pair by suffix with chkCanal_1 to chkCanal_10 and lblUnit_1 to lblUnit_10.
    ''' </summary>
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

    ' The NChart object
    Private m_Chart As Nevron.Chart.NChart

    ' The axes
    Private m_RedAxis As Nevron.Chart.NAxis
    Private m_GreenAxis As Nevron.Chart.NAxis
    Private m_BlueAxis As Nevron.Chart.NAxis
    ''' <summary>
    ''' Each numbered axis name carries a colour and a C suffix from 1 to 16, matching NlineCanal1
    ''' to NlineCanal16 by number.
    ''' </summary>
    Private m_AxBrown_C1 As Nevron.Chart.NAxis
    Private m_AxDarkBlue_C2 As Nevron.Chart.NAxis
    Private m_AxDarkCyan_C3 As Nevron.Chart.NAxis
    Private m_AxDarkGoldenrod_C4 As Nevron.Chart.NAxis
    Private m_AxDarkGray_C5 As Nevron.Chart.NAxis
    Private m_AxDarkGreen_C6 As Nevron.Chart.NAxis
    Private m_AxDarkKhaki_C7 As Nevron.Chart.NAxis
    Private m_AxDarkMagenta_C8 As Nevron.Chart.NAxis
    Private m_AxDarkOrange_C9 As Nevron.Chart.NAxis
    Private m_AxDarkRed_C10 As Nevron.Chart.NAxis
    Private m_AxDarkSalmon_C11 As Nevron.Chart.NAxis
    Private m_AxDarkSeaGreen_C12 As Nevron.Chart.NAxis
    Private m_AxDarkTurquoise_C13 As Nevron.Chart.NAxis
    Private m_AxDarkViolet_C14 As Nevron.Chart.NAxis
    Private m_AxDeepPink_C15 As Nevron.Chart.NAxis
    Private m_AxLightBlue_C16 As Nevron.Chart.NAxis
    ''' <summary>
    ''' This axis has the TEMP suffix, which pairs it by name with NlineTempAmb, so the chart keeps
    ''' twenty named NAxis fields: three plain colours, sixteen channels and this one.
    ''' </summary>
    Private m_AxMagenta_TEMP As Nevron.Chart.NAxis

    ' The configurator that automatically configures the X axis as a date time scale
    Private m_DateTimeScale As NDateTimeScaleConfigurator

    ' Data binding source
    Private dataBindingManager As Nevron.Chart.NDataBindingManager

    'The series
    Private NlineEntrada As NLineSeries
    Private NlineSaida As NLineSeries
    ''' <summary>
    ''' There are nineteen series in all, counting entrada, saida, the sixteen channels and the
    ''' ambient one.
    ''' </summary>
    Private NlineCanal1 As NLineSeries
    Private NlineCanal2 As NLineSeries
    Private NlineCanal3 As NLineSeries
    Private NlineCanal4 As NLineSeries
    Private NlineCanal5 As NLineSeries
    Private NlineCanal6 As NLineSeries
    Private NlineCanal7 As NLineSeries
    Private NlineCanal8 As NLineSeries
    Private NlineCanal9 As NLineSeries
    Private NlineCanal10 As NLineSeries
    Private NlineCanal11 As NLineSeries
    Private NlineCanal12 As NLineSeries
    Private NlineCanal13 As NLineSeries
    Private NlineCanal14 As NLineSeries
    Private NlineCanal15 As NLineSeries
    Private NlineCanal16 As NLineSeries
    Private NlineTempAmb As NLineSeries

    ''' <summary>
    ''' Date and time are held in separate DateTime fields for the start and end of the range, so
    ''' any code that builds a full instant must combine the pair.
    ''' </summary>
    Private dtDataInicial As DateTime
    Private dtTimeInicial As DateTime
    Private dtDataFinal As DateTime
    Private dtTimeFinal As DateTime

    ' internal variable to support working with CursorsWithEndpoints
    Private m_HorizontalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Two axis cursors are kept, one for each direction.
    ''' </summary>
    Private m_VerticalAxisCursor As NAxisCursor

    ' The NDataCursorTool
    Private m_DataCursorTool As NDataCursorTool
    ' The NDataZoomTool
    Private m_DataZoomTool As NDataZoomTool

    ''' <summary>
    ''' These four axis references sit beside the named colour axes, so an axis may be reached
    ''' through more than one field.
    ''' </summary>
    Private primaryXAxis As Nevron.Chart.NAxis
    Private primaryYAxis As Nevron.Chart.NAxis
    Private axis As Nevron.Chart.NAxis
    Private axisY As Nevron.Chart.NAxis
    ''' <summary>
    ''' Both flags start as False.
    ''' </summary>
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' These public arrays let code loop over the channel controls by index instead of naming each
    ''' field, but they start as Nothing until filled.
    ''' </summary>
    Public fArrayOfCheckBox As CheckBox()
    Public fArrayOfTextBox As TextBox()
    Public fArrayOfUnitLabel As Label()
End Class
