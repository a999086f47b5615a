' Holds the state of a chart form: a two-dimensional string table, channel counts and selection,
' per-channel check box, text box and label arrays, reading values, zoom bounds and hover tooltip
' settings. The only behaviour here is disposal, which releases the designer's component container
' before handing off to the base form.
Imports GraphicsServer
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.SeriesData
Imports GraphicsServer.GSNet.WorldCoors
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.RoundRect
Imports System.Collections.Specialized
Imports System.Drawing.Color
Imports System.Math
Imports Garravel.modmath

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form
#Region "GerColChanStart"
    Dim sArray(,) As String
#End Region
#Region "Vairaveis Globais"
    Public fintStart As Int16
    Public fintNumOfChan As Integer
    Dim fintNumOfChanBefore As Integer
    Dim sVecCanalSelected() As Integer
    Dim fintVarreduraBefore As Integer
    Dim fintQtdPontosBefore As Integer

    Public fArrayOfCheckBox() As CheckBox
    Public fArrayOfTextBox() As TextBox
    Public fArrayOfUnitLabel() As Label

    Dim fVecValorLeitura() As Mod_General.strPrmLeitura
    Dim fVecValorRegTempAmb As Mod_General.strPrmLeitura
    Dim fintVarredura As Integer
    Public fintQtdPontos As Integer
    Dim fintTypeOfChart As Integer
    Dim fintSequencia As Integer
    Dim fintIndex As Integer
    Dim fintNumberOfSequency As Integer

#End Region

#Region " Win Form Designer generated code "
    Private components As System.ComponentModel.IContainer


    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is true only for an explicit Dispose call, so the component container
        ' is released then and not during finalization.
        If disposing Then
            ' The container can be Nothing when no designer components were created, and this
            ' check avoids calling Dispose on it.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region "Inserir Objetos"

#End Region
#Region "Criar Series Hístórica"

#End Region

#Region "Vairaveis das Series Hístórica"

#End Region

#Region "Variaveis para fazer zoom"

    Dim seriesMinX, seriesMinY, seriesMaxX, seriesMaxY As Double


#End Region

#Region "Variaveis para fazer o On Hover"

    ' Used for calculating tooltip position.
    Dim hoverAnnotation As Annotation

    ' This array will hold the different tooltip settings for each series.
    Dim toolTips As StringCollection()

#End Region

End Class
