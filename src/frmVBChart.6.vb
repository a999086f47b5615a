' Plots stored trend readings for sixteen channels plus ambient temperature, read from a DAO
' history database. Sub_FillArraySequenciaIndex reads the current sequence from the table named
' after the equipment into the shared matrix sArray. Each row of sArray is one record and each
' column one selected channel, while sVecCanalSelected records which channel each column holds.
' cmdStop_Click re-enables the controls, clears gblnIsCyclic and one status bit, and sets the
' scroll bar to the sequence's Index range. It also leaves sArray as Nothing, so the matrix must
' be filled again before use. The constructor attaches the form to the main MDI window and
' prepares the chart, and cmdClose_Click turns off the trend timer and polling before closing.
Option Strict Off
Option Explicit On

Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.MathFunction
Imports GraphicsServer.GSNet.NumericScaleData
Imports GraphicsServer.GSNet.SeriesData
Imports System.Windows.Forms
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DAO
Imports System.IO.File
Imports Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Formulario do Trend UIP 211
''' </summary>
Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' index total
    ''' </summary>
    ''' <remarks></remarks>
    Dim fintIndexTotal As Integer = 0
    ''' <summary>
    ''' flag para verificar se existe historico;  verdadeiro sim, v.v.
    ''' </summary>
    ''' <remarks></remarks>
    Private fblnFlagHistorico As Boolean = False
    ''' <summary>
    ''' flag de parada
    ''' </summary>
    ''' <remarks></remarks>
    Private fblnIsParar As Boolean = False
    ''' <summary>
    ''' scroll processing flag
    ''' </summary>
    ''' <remarks></remarks>
    Private fblnScrollProcessing As Boolean = False

    ''' <summary>
    ''' One chart series per numbered channel, 1 to 16, plus Temp_Amb_H for ambient temperature.
    ''' </summary>
    Dim Channel_1_H As New Series
    Dim Channel_2_H As New Series
    Dim Channel_3_H As New Series
    Dim Channel_4_H As New Series
    Dim Channel_5_H As New Series
    Dim Channel_6_H As New Series
    Dim Channel_7_H As New Series
    Dim Channel_8_H As New Series
    Dim Channel_9_H As New Series
    Dim Channel_10_H As New Series
    Dim Channel_11_H As New Series
    Dim Channel_12_H As New Series
    Dim Channel_13_H As New Series
    Dim Channel_14_H As New Series
    Dim Channel_15_H As New Series
    Dim Channel_16_H As New Series
    Dim Temp_Amb_H As New Series
    Dim dp As New OleDBDataProvider
    Dim labels_H As New Series
    ''' <summary>
    ''' Per-series counters, one for each series above, all starting at 0.
    ''' </summary>
    Dim Channel_1_Index_H As Integer = 0
    Dim Channel_2_Index_H As Integer = 0
    Dim Channel_3_Index_H As Integer = 0
    Dim Channel_4_Index_H As Integer = 0
    Dim Channel_5_Index_H As Integer = 0
    Dim Channel_6_Index_H As Integer = 0
    Dim Channel_7_Index_H As Integer = 0
    Dim Channel_8_Index_H As Integer = 0
    Dim Channel_9_Index_H As Integer = 0
    Dim Channel_10_Index_H As Integer = 0
    Dim Channel_11_Index_H As Integer = 0
    Dim Channel_12_Index_H As Integer = 0
    Dim Channel_13_Index_H As Integer = 0
    Dim Channel_14_Index_H As Integer = 0
    Dim Channel_15_Index_H As Integer = 0
    Dim Channel_16_Index_H As Integer = 0
    Dim TempAmb_Index_H As Integer = 0

    ''' <summary>
    ''' Mouse positions are integer Points, while the data positions are PointF and so can hold
    ''' fractional values. ZoomStartClick starts False, and the constructor sets it False again.
    ''' </summary>
    Dim MouseStartPos As New Point(0, 0)
    Dim CurrMousePos As New Point(0, 0)
    Dim ZoomStartClick As Boolean = False
    Dim DataRangeStart As New PointF(0, 0)
    Dim CurrDataPos As New PointF(0, 0)
    Dim DataRangeEnd As New PointF(0, 0)
    ''' <summary>
    ''' -1 lies outside any zero-based series or point index, so these start out referring to
    ''' nothing.
    ''' </summary>
    Dim prevHoverSeries As Integer = -1
    Dim prevHoverDataPoint As Integer = -1
    Dim curHoverSeries As Integer = -1
    Dim curHoverDataPoint As Integer = -1

    ''' <summary>
    ''' preenche as matrizes com o index dos pontos a serem mostrados
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Sub_FillArraySequenciaIndex()

        Dim rs As Recordset
        Dim strSQLQuery As String = String.Empty
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim strName As String = String.Empty

        ' The handler covers everything from here on, including opening the database and the
        ' recordset.
        On Error GoTo ErrHandler

        'Abre o banco de dados (trend log)
        Dim db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' Fills strNomeEqui, which names the table as strNomeEqui & "_Grafico" in the query below.
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' The table name and Sequencia are concatenated into the SQL text. Rows come back in
        ' ascending Index order, so the last record is the highest Index, where the backward loop
        ' below starts.
        strSQLQuery = "SELECT * FROM [" & strNomeEqui & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY Index ASC ;"
        rs = db.OpenRecordset(strSQLQuery, RecordsetTypeEnum.dbOpenDynaset)

        Dim RecordCount As Integer = 0
        Dim blnEmpty As Boolean = False
        Dim strLine As String = String.Empty

        ' A DAO dynaset counts only the records visited so far, so MoveLast is needed before
        ' RecordCount is exact. MoveFirst then returns to the start.
        If Not rs.EOF Then
            rs.MoveLast()
            RecordCount = rs.RecordCount
            rs.MoveFirst()
        Else
            blnEmpty = True
        End If

        ' Caps fintQtdPontos at the record count. With 100 records and fintQtdPontos 10 it stays
        ' 10, with 5 records it drops to 5, and an empty result sets it to 0.
        If RecordCount > fintQtdPontos Then
        Else
            fintQtdPontos = RecordCount
        End If

        ' VB upper bounds are inclusive, so this holds fintQtdPontos + 1 rows and fintNumOfChan +
        ' 1 columns, with column 0 for the timestamp.
        ReDim sArray(fintQtdPontos, fintNumOfChan)

        Dim i As Integer = 0
        Dim j As Integer = 0

        ' Every cell starts as the string "0", so rows and columns not read below still hold a
        ' value.
        For j = 0 To UBound(sArray, 1) 'fintQtdPontos
            For i = 0 To UBound(sArray, 2) 'fintNumOfChan
                sArray(j, i) = "0"
            Next i
        Next j

        'preenche a matriz com os indexes
        If blnEmpty Then
            ' On an empty result the matrix stays a single row of zeros, because fintQtdPontos is
            ' 0. Both objects are closed before leaving.
            rs.Close()
            db.Close()
            Exit Sub
        End If

        ' Reading runs from the last record backwards, so row fintQtdPontos gets the highest Index
        ' and lower rows get records with smaller Index.
        rs.MoveLast()
        Dim m As Integer = 0

        ' With 100 records and fintQtdPontos 10, rows 10 down to 0 take the last 11 records. With
        ' 5 records fintQtdPontos is 5, so rows 5 to 1 take all five. The MovePrevious after the
        ' first record then sets BOF, and row 0 keeps its zeros.
        For m = fintQtdPontos To 0 Step -1 'Laco para linhas
            If Not rs.BOF Then
                ' Re-created empty for every row read, so funblnChecaCanal assigns the columns
                ' afresh; a row that meets BOF keeps the map of the last row read. Values are the
                ' channel number per column, 1 to 16, or 17 for TempAmbiente; column 0 stays 0.
                ReDim sVecCanalSelected(0 To fintNumOfChan)

                ' For each column after 0, the ElseIf chain takes the lowest-numbered checked
                ' channel for which funblnChecaCanal returns False. If no branch matches, the cell
                ' keeps "0" and sVecCanalSelected(j) stays 0. VB's And does not short-circuit, so
                ' funblnChecaCanal is evaluated for every channel tested, even when its box is
                ' unchecked.
                For j = 0 To fintNumOfChan 'Laco para colunas
                    If j = 0 Then
                        ' A null Date_Time leaves the "0" placed by the initial fill.
                        If Not IsDBNull(rs.Fields("Date_Time").Value) Then
                            sArray(m, 0) = rs.Fields("Date_Time").Value
                        End If
                    ElseIf chkCanal_1.Checked And Not funblnChecaCanal(1) Then
                        strName = "Canal_" & 1

                        ' A null reading is stored as the number 0, the same handling every
                        ' channel branch below uses.
                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 1
                    ElseIf chkCanal_2.Checked And Not funblnChecaCanal(2) Then
                        strName = "Canal_" & 2

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 2
                    ElseIf chkCanal_3.Checked And Not funblnChecaCanal(3) Then
                        strName = "Canal_" & 3

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 3
                    ElseIf chkCanal_4.Checked And Not funblnChecaCanal(4) Then
                        strName = "Canal_" & 4

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 4
                    ElseIf chkCanal_5.Checked And Not funblnChecaCanal(5) Then
                        strName = "Canal_" & 5

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 5
                    ElseIf chkCanal_6.Checked And Not funblnChecaCanal(6) Then
                        strName = "Canal_" & 6

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 6
                    ElseIf chkCanal_7.Checked And Not funblnChecaCanal(7) Then
                        strName = "Canal_" & 7

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 7
                    ElseIf chkCanal_8.Checked And Not funblnChecaCanal(8) Then
                        strName = "Canal_" & 8

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 8
                    ElseIf chkCanal_9.Checked And Not funblnChecaCanal(9) Then
                        strName = "Canal_" & 9

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 9
                    ElseIf chkCanal_10.Checked And Not funblnChecaCanal(10) Then
                        strName = "Canal_" & 10

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 10
                    ElseIf chkCanal_11.Checked And Not funblnChecaCanal(11) Then
                        strName = "Canal_" & 11

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 11
                    ElseIf chkCanal_12.Checked And Not funblnChecaCanal(12) Then
                        strName = "Canal_" & 12

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 12
                    ElseIf chkCanal_13.Checked And Not funblnChecaCanal(13) Then
                        strName = "Canal_" & 13

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 13
                    ElseIf chkCanal_14.Checked And Not funblnChecaCanal(14) Then
                        strName = "Canal_" & 14

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 14
                    ElseIf chkCanal_15.Checked And Not funblnChecaCanal(15) Then
                        strName = "Canal_" & 15

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 15
                    ElseIf chkCanal_16.Checked And Not funblnChecaCanal(16) Then
                        strName = "Canal_" & 16

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 16
                    ElseIf chkTempAmb.Checked And Not funblnChecaCanal(17) Then
                        strName = "TempAmbiente"

                        If IsDBNull(rs.Fields(strName).Value) Then
                            sArray(m, j) = 0
                        Else
                            sArray(m, j) = rs.Fields(strName).Value
                        End If

                        sVecCanalSelected(j) = 17
                    End If
                Next
                ' Steps back one record per row. Once the first record has been read, BOF turns
                ' True and the remaining rows are skipped without moving.
                rs.MovePrevious()
            End If

        Next

        rs.Close()
        db.Close()

        Exit Sub

ErrHandler:

        ' 3021 is DAO's no-current-record error, treated as the end of the data and closed
        ' quietly; any other error shows a message and closes whatever was opened.
        If Err.Number = 3021 Then ' registro
            rs.Close()
            db.Close()
            Exit Sub
        Else
            MsgBox("Erro interno!", vbCritical)
            ' rs and db are checked for Nothing because the error may arise before either was
            ' opened.
            If Not rs Is Nothing Then rs.Close()
            If Not db Is Nothing Then db.Close()
        End If

    End Sub

#Region "Controle de Start, Stop e Scroll"

    ''' <summary>
    ''' comando do botão de stop
    ''' </summary>
    ''' <param name="sender">objeta invocador do evento</param>
    ''' <param name="e">argumentos do evento</param>
    ''' <remarks></remarks>
    Public Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        ' Puts the buttons in the stopped state: Start and Historico usable, Stop disabled, and
        ' the scroll bar enabled for browsing.
        cmdStart.Enabled = True
        cmdHistorico.Enabled = True
        cmdStop.Enabled = False
        ' Clears only the bit of value 4 and keeps the others, so 7 becomes 3 and 3 stays 3.
        gintOnLineStatus = gintOnLineStatus And (Not 4)
        fblnIsParar = True
        HScrollBar1.Enabled = True

        Dim rs As Recordset
        Dim strSQLQuery As String = ""  'variavel para guardar strings
        Dim sIniIndex As Integer = 0
        Dim sFinalIndex As Integer = 0
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' Opens the same database and query as Sub_FillArraySequenciaIndex, used here only to find
        ' the Index range of the current sequence.
        Dim db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        strSQLQuery = "SELECT * FROM [" & strNomeEqui & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY Index ASC ;"
        rs = db.OpenRecordset(strSQLQuery, RecordsetTypeEnum.dbOpenDynaset)

        ' With no rows, the scroll bar range and sintSizeSequencia keep their previous values.
        If Not rs.EOF Then       '' Verifica se o Arquivo esta vazio

            rs.MoveFirst()
            sIniIndex = rs.Fields("Index").Value

            rs.MoveLast()
            sFinalIndex = rs.Fields("Index").Value
            ' Because the query orders by Index ascending, the first and last records give the
            ' lowest and highest Index. For example, indexes 3 to 250 make the bar span 3 to 250
            ' and set sintSizeSequencia to 250.
            HScrollBar1.Minimum = sIniIndex
            HScrollBar1.Maximum = sFinalIndex
            gstructDadosTrend.sintSizeSequencia = sFinalIndex
        End If
        rs.Close()
        db.Close()

        gblnIsCyclic = False 'Dar pare no processo de leitura dos dados

        ' sArray ends as Nothing, so it must be rebuilt, for instance by
        ' Sub_FillArraySequenciaIndex, before any code indexes it again.
        ReDim sArray(fintQtdPontos, fintNumOfChan)

        sArray = Nothing

    End Sub

#End Region

#Region "Mouse Event"

    Private Sub VbChartWin1_MouseClickMarkerEvent(ByVal sender As System.Object, ByVal e As MarkerMouseEventArgs) Handles VbChartWin1.MouseClickMarkerEvent
    End Sub

    ''' <summary>
    ''' botão de fechar do Form
    ''' </summary>
    ''' <param name="sender">objeta invocador do evento</param>
    ''' <param name="e">argumentos do evento</param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The trend timer and communication polling are turned off and fintIndexTotal is reset to
        ' 0 before the form closes.
        tmrTrendWUI211.Enabled = False
        gblnIsCommPolling.IsCommPoll = False
        fintIndexTotal = 0
        Me.Close()

    End Sub

#End Region

#Region "Carrega e Configuração do Trend UI211"
    ''' <summary>
    ''' Inicializa o form de trend uip211
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
        ' The form becomes an MDI child of frmMain, and frmMain is shown so the child has a
        ' visible parent window.
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
        ' Zoom state is reset and then chart setup runs, after InitializeComponent has created the
        ' chart control these calls work on.
        ZoomStartClick = False
        FindMinMaxSeriesValues()
        FormatChart()
    End Sub
#End Region

End Class
