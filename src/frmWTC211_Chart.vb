' Declares the fields a Nevron chart form keeps: the chart, six axes plus a date-time scale
' configurator, a data binding manager, six line series, start and end values held as separate
' date and time fields, axis cursors, data cursor and zoom tools, two flags and a print document.
Imports MTGCComboBox

Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.Windows
Imports Nevron.GraphicsCore
Imports Nevron.UI
Imports Nevron.UI.WinForm.Controls
Imports Nevron.GraphicsCore.Shadows

Partial Public Class frmWTC211_Chart

    ''' <summary>
    ''' Chart objects stay Nothing until assigned, so using them earlier raises
    ''' NullReferenceException.
    ''' </summary>
    Private m_Chart As NChart

    ' Axes 
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    ''' <summary>
    ''' Unlike the three axes above, these three names leave out the word Axis, but they are NAxis
    ''' fields all the same.
    ''' </summary>
    Private m_Gray As NAxis
    Private m_Brown As NAxis
    Private m_Black As NAxis
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    ' Data binding manager
    Private dataBindingManager As NDataBindingManager

    'CREATES THE SERIES
    Private NlineCanal0 As NLineSeries
    ''' <summary>
    ''' Channel series run from 0 to 4, and the temperature series makes six, the same count as the
    ''' colour-named axes.
    ''' </summary>
    Private NlineCanal1 As NLineSeries

    Private NlineCanal2 As NLineSeries
    Private NlineCanal3 As NLineSeries
    Private NlineCanal4 As NLineSeries
    Private NlineTemperatura As NLineSeries
    '------------------------------------------------
    Private dtDataInicial As Date
    ''' <summary>
    ''' Start and end each take two Date fields, one named for the date and one for the time.
    ''' </summary>
    Private dtTimeInicial As Date
    Private dtDataFinal As Date
    Private dtTimeFinal As Date
    Private m_HorizontalAxisCursor As NAxisCursor
    Private m_VerticalAxisCursor As NAxisCursor
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool
    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis

    ''' <summary>
    ''' These NAxis fields are separate from primaryXAxis and primaryYAxis and from the colour-named
    ''' axes.
    ''' </summary>
    Private axis As NAxis
    Private axisY As NAxis

    ''' <summary>
    ''' Both flags start as False.
    ''' </summary>
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean

    Private m_PrintDocument As System.Drawing.Printing.PrintDocument
End Class
