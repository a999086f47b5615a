' Declares the state a Nevron chart form keeps (six line series, a date-time scale configurator, a
' data binding manager, start and end dates and times, two axis cursors, axes, two flags and a
' print document) and releases the designer's component container when the form is disposed.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

#Region " Fields "
    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private NlineDefasagem As NLineSeries
    Private NlineBRIX As NLineSeries
    Private NlineTempAmostra As NLineSeries
    Private NlineTempInterna As NLineSeries
    Private NlineSaidaAnalog As NLineSeries
    Private NlineAtenuacao As NLineSeries
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As NDataBindingManager
    Private dtDataInicial As Date
    Private dtTimeInicial As Date
    Private dtDataFinal As Date
    Private dtTimeFinal As Date
    Private m_HorizontalAxisCursor As NAxisCursor
    Private m_VerticalAxisCursor As NAxisCursor
    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis
    Private axisY As NAxis
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean
    Private m_PrintDocument As PrintDocument

#End Region

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, only the base disposal runs. The Nothing check covers a
            ' form with no designer-added components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still releases its resources even if disposing
            ' the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
