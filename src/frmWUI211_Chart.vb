' Declares the form's per-channel input controls and the Nevron chart state behind it: the chart,
' its axes and line series, a date-time scale, cursor and zoom tools, a print document and date
' range fields. It also declares public arrays for grouping the check boxes, text boxes and unit
' labels. It is one part of a partial class, so these fields have no logic of their own here.
#Region "Directives"

Imports Nevron.Chart
Imports Nevron.Chart.WinForm

#End Region

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' There are sixteen numbered check boxes (chkCanal_1 to chkCanal_16) but only ten numbered
    ''' text boxes and ten unit labels, so check boxes 11 to 16 have no matching text box or label
    ''' here.
    ''' </summary>
    Friend WithEvents chkCanal_16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_11 As System.Windows.Forms.CheckBox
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

#Region " Private Fields "

    ''' <summary>
    ''' The single NChart instance, which the axis, series and tool fields below belong with.
    ''' </summary>
    Private m_Chart As NChart

    ''' <summary>
    ''' Besides red, green and blue, there are sixteen colour-named axes with suffixes C1 to C16,
    ''' matching NlineCanal1 to NlineCanal16 in numbering, plus one TEMP axis, for twenty axis
    ''' fields in all.
    ''' </summary>
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_AxBrown_C1 As NAxis
    Private m_AxDarkBlue_C2 As NAxis
    Private m_AxDarkCyan_C3 As NAxis
    Private m_AxDarkGoldenrod_C4 As NAxis
    Private m_AxDarkGray_C5 As NAxis
    Private m_AxDarkGreen_C6 As NAxis
    Private m_AxDarkKhaki_C7 As NAxis
    Private m_AxDarkMagenta_C8 As NAxis
    Private m_AxDarkOrange_C9 As NAxis
    Private m_AxDarkRed_C10 As NAxis
    Private m_AxDarkSalmon_C11 As NAxis
    Private m_AxDarkSeaGreen_C12 As NAxis
    Private m_AxDarkTurquoise_C13 As NAxis
    Private m_AxDarkViolet_C14 As NAxis
    Private m_AxDeepPink_C15 As NAxis
    Private m_AxLightBlue_C16 As NAxis
    Private m_AxMagenta_TEMP As NAxis

    ''' <summary>
    ''' A Nevron configurator that gives an axis a date-time scale, for time-based X values.
    ''' </summary>
    Private m_DateTimeScale As NDateTimeScaleConfigurator

    'declaracao das series
    Private dataBindingManager As Nevron.Chart.NDataBindingManager
    ''' <summary>
    ''' There are nineteen line series fields: Entrada, Saida, Canal1 to Canal16, and TempAmb.
    ''' </summary>
    Private NlineEntrada As NLineSeries
    Private NlineSaida As NLineSeries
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
    ''' The start and end are each split across two DateTime fields, one named for the date and one
    ''' for the time.
    ''' </summary>
    Private dtDataInicial As DateTime
    Private dtTimeInicial As DateTime
    Private dtDataFinal As DateTime
    Private dtTimeFinal As DateTime

#End Region

#Region " Private Fields "

    ' Store the horizontal axis cursor.
    Private m_HorizontalAxisCursor As NAxisCursor

    ' Store the vertical axis cursor.
    Private m_VerticalAxisCursor As NAxisCursor

    ''' <summary>
    ''' The Nevron data cursor and data zoom interactivity tools, held beside the two axis cursors
    ''' above.
    ''' </summary>
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool

#End Region

#Region " Private Fields "

    ' Store the primary x axis.
    Private primaryXAxis As NAxis

    ' Store the primary y axis.
    Private primaryYAxis As NAxis
    ''' <summary>
    ''' Two more general axis fields, separate from primaryXAxis and primaryYAxis.
    ''' </summary>
    Private axis As NAxis
    Private axisY As NAxis

    ''' <summary>
    ''' These Boolean flags are False until some code sets them.
    ''' </summary>
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean

    ''' <summary>
    ''' Print document field for printing the form's output.
    ''' </summary>
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument

#End Region

#Region "fArray de controles"

    ''' <summary>
    ''' These arrays are declared without a size, so they stay Nothing until assigned; indexing them
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Public fArrayOfCheckBox As CheckBox()
    Public fArrayOfTextBox As TextBox()
    Public fArrayOfUnitLabel As Label()
#End Region

End Class
