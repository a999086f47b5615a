' Holds the designer-side half of a Windows Forms chart window: a Dispose override and private
' fields for a Nevron chart, seven named axes, seven line series, a date-time scale configurator,
' a data binding manager, start and end date and time values, two axis cursors, data cursor and
' zoom tools, and a print document.
Imports System.ComponentModel
Imports Nevron.Chart
Imports Nevron.Chart.VBChart
Imports Nevron.Chart.WinForm
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Nevron.GraphicsCore
Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, not on the finalizer path,
            ' and only if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private m_Chart As NChart
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_VioletAxis As NAxis
    Private m_BrownAxis As NAxis
    Private m_OrangeAxis As NAxis
    Private m_TurquoiseAxis As NAxis


    Private NlineCanalXS As NLineSeries
    Private NlineCanalXSLin As NLineSeries
    Private NlineRSLin As NLineSeries
    Private NlineMETA As NLineSeries
    Private NlineCanalCorrente As NLineSeries
    Private NlineCanalRS As NLineSeries
    Private NlineTAMB As NLineSeries

    Private m_DateTimeScale As NDateTimeScaleConfigurator

    Private dataBindingManager As NDataBindingManager ' gerenciador de dados


    ''' <summary>
    ''' The start and the end are each stored as two separate Date values.
    ''' </summary>
    Private dtDataInicial As Date
    Private dtTimeInicial As Date
    Private dtDataFinal As Date
    Private dtTimeFinal As Date

    Private m_HorizontalAxisCursor As NAxisCursor
    Private m_VerticalAxisCursor As NAxisCursor

    'DataCursor tool member
    Private m_DataCursorTool As NDataCursorTool
    'DataZoom tool member
    Private m_DataZoomTool As NDataZoomTool
    Private primaryXAxis As Nevron.Chart.NAxis
    Private primaryYAxis As Nevron.Chart.NAxis
    Private axis As Nevron.Chart.NAxis
    Private axisY As Nevron.Chart.NAxis


    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument
End Class
