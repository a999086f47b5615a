' Loads one sequence of trend history from a DAO database into the chart form's sample grid, and
' handles the form's construction, stop and close steps. Sub_FillArraySequenciaIndex reads the
' rows of the "<name>_Grafico" table that belong to gstructDadosTrend.sintHistoricoSequencia and
' writes them into sArray. The first index of sArray is the point and the second is the slot: slot
' 0 holds the timestamp and the other slots hold checked channels. sVecCanalSelected records which
' channel number filled each slot. cmdStop_Click leaves live mode, sizes HScrollBar1 to the Index
' range of the same rows and sets sArray to Nothing, so the grid must be refilled before it is
' read again.
Option Strict Off
Option Explicit On

Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.SeriesData

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

#Region "VBChart (.NET) Class Definition"


#Region "Class Level Variables --------------------------------------------------------------------------------"

    ' Channel index value -----------

    ' Zooming

    ' Hover info
#End Region

#End Region

    Public Sub Sub_FillArraySequenciaIndex()
        Dim datasetMenu As DAO.Recordset
        Dim db As DAO.Database
        Dim strSQL As String
        Dim i, j As Integer
        Dim intQtdadeRegistros As Integer
        Dim nome_tabela As String
        Dim blnSemRegistro As Boolean
        Dim strAux As String

        strSQL = String.Empty
        i = 0
        j = 0
        nome_tabela = ""

        On Error GoTo Mistake

        With gstructDadosTrend
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            ' Sub_GetIDandNomeEqui fills nome_tabela, which becomes the table prefix. The query
            ' keeps only rows of the current sequence in ascending Index order, so the last record
            ' has the highest Index.
            Call Sub_GetIDandNomeEqui(0, nome_tabela)
            strSQL = "SELECT * FROM [" & nome_tabela & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY Index ASC ;"
            datasetMenu = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            'set the recordcount; do a query and save it into a recordset
            intQtdadeRegistros = 0

            blnSemRegistro = False

            'test if the recordset is not empty
            If (Not (datasetMenu.EOF)) Then
                ' A DAO dynaset's RecordCount counts only the records visited so far. The cursor
                ' therefore moves to the end before the count is read, then returns to the start.
                datasetMenu.MoveLast()
                intQtdadeRegistros = datasetMenu.RecordCount
                datasetMenu.MoveFirst()
            Else
                blnSemRegistro = True
            End If

            strAux = String.Empty

            ' fintQtdPontos is not declared in this method, so the capped value outlives the call.
            ' With 40 rows and fintQtdPontos 100 it becomes 40 and stays 40 for later calls; with
            ' no rows it becomes 0.
            If (intQtdadeRegistros <= fintQtdPontos) Then
                fintQtdPontos = intQtdadeRegistros
            End If

            ' VB bounds are inclusive, so the grid holds fintQtdPontos + 1 points by fintNumOfChan
            ' + 1 slots. Each cell starts as "0", so any cell that is never filled reads as zero.
            ReDim sArray(fintQtdPontos, fintNumOfChan)

            Dim varRow As Integer = 0
            Dim varCol As Integer = 0

            For varCol = 0 To UBound(sArray, 1)
                For varRow = 0 To UBound(sArray, 2)
                    sArray(varCol, varRow) = CStr(0)
                Next
            Next varCol

            ' With no rows the grid is left as a single point of zeros, because fintQtdPontos was
            ' capped to 0.
            If blnSemRegistro Then
                datasetMenu.Close()
                db.Close()
                Exit Sub
            End If

            datasetMenu.MoveLast()

            ' The array is walked from its top index down while the cursor steps backwards, so
            ' rows land in ascending Index order aligned to the end of the array. For example,
            ' with 40 rows indices 40 to 1 get rows 40 to 1, and index 0 meets BOF and keeps its
            ' zeros. With 500 rows and fintQtdPontos 100, indices 100 to 0 get the last 101 rows.
            For varCol = fintQtdPontos To 0 Step -1

                If (Not (datasetMenu.BOF)) Then

                    ' Reallocated, and so zeroed, for every row read; a row after BOF keeps the
                    ' mapping of the last row read.
                    ReDim sVecCanalSelected(fintNumOfChan)

                    For varRow = 0 To fintNumOfChan

                        ' Slot 0 takes Date_Time and stays "0" when that field is null. Every
                        ' other slot takes the first channel, 1 to 16 and then TempAmbiente as 17,
                        ' whose checkbox is checked and for which funblnChecaCanal returns False.
                        ' A null value becomes 0, and the channel number is stored in
                        ' sVecCanalSelected for that slot. When no branch matches, the slot keeps
                        ' its "0" and its mapping entry stays 0.
                        If varRow = 0 Then
                            If Not IsDBNull(datasetMenu.Fields.Item("Date_Time").Value) Then
                                sArray(varCol, 0) = datasetMenu.Fields.Item("Date_Time").Value
                            End If
                        ElseIf chkCanal_1.Checked And funblnChecaCanal(1) = False Then
                            strAux = "Canal_" & CStr(1)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 1
                        ElseIf chkCanal_2.Checked And funblnChecaCanal(2) = False Then
                            strAux = "Canal_" & CStr(2)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 2
                        ElseIf chkCanal_3.Checked And funblnChecaCanal(3) = False Then
                            strAux = "Canal_" & CStr(3)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 3
                        ElseIf chkCanal_4.Checked And funblnChecaCanal(4) = False Then
                            strAux = "Canal_" & CStr(4)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 4
                        ElseIf chkCanal_5.Checked And funblnChecaCanal(5) = False Then
                            strAux = "Canal_" & CStr(5)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 5
                        ElseIf chkCanal_6.Checked And funblnChecaCanal(6) = False Then
                            strAux = "Canal_" & CStr(6)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 6
                        ElseIf chkCanal_7.Checked And funblnChecaCanal(7) = False Then
                            strAux = "Canal_" & CStr(7)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 7
                        ElseIf chkCanal_8.Checked And funblnChecaCanal(8) = False Then
                            strAux = "Canal_" & CStr(8)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 8
                        ElseIf chkCanal_9.Checked And funblnChecaCanal(9) = False Then
                            strAux = "Canal_" & CStr(9)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 9
                        ElseIf chkCanal_10.Checked And funblnChecaCanal(10) = False Then
                            strAux = "Canal_" & CStr(10)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 10
                        ElseIf chkCanal_11.Checked And funblnChecaCanal(11) = False Then
                            strAux = "Canal_" & CStr(11)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 11
                        ElseIf chkCanal_12.Checked And funblnChecaCanal(12) = False Then
                            strAux = "Canal_" & CStr(12)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 12
                        ElseIf chkCanal_13.Checked And funblnChecaCanal(13) = False Then
                            strAux = "Canal_" & CStr(13)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 13
                        ElseIf chkCanal_14.Checked And funblnChecaCanal(14) = False Then
                            strAux = "Canal_" & CStr(14)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 14
                        ElseIf chkCanal_15.Checked And funblnChecaCanal(15) = False Then
                            strAux = "Canal_" & CStr(15)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 15
                        ElseIf chkCanal_16.Checked And funblnChecaCanal(16) = False Then
                            strAux = "Canal_" & CStr(16)
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 16
                        ElseIf chkTempAmb.Checked And funblnChecaCanal(17) = False Then
                            strAux = "TempAmbiente"
                            If IsDBNull(datasetMenu.Fields.Item(strAux).Value) Then
                                sArray(varCol, varRow) = 0
                            Else
                                sArray(varCol, varRow) = datasetMenu.Fields.Item(strAux).Value
                            End If
                            sVecCanalSelected(varRow) = 17
                        End If
                    Next varRow
                    ' The cursor steps back after each row. Once it passes the first record, BOF
                    ' is true and the remaining lower indices are skipped.
                    datasetMenu.MovePrevious()
                End If
            Next varCol

            datasetMenu.Close()
            db.Close()

        End With
        Exit Sub

Mistake:

        ' DAO error 3021 (no current record) closes the recordset and the database. Any other
        ' error shows a message and closes whatever was opened.
        If Err.Number = 3021 Then
            datasetMenu.Close()
            db.Close()
        Else
            MsgBox("Erro interno!", MsgBoxStyle.Critical)
            If Not datasetMenu Is Nothing Then datasetMenu.Close()
            If Not db Is Nothing Then db.Close()
            Exit Sub
        End If

    End Sub

    Public Sub cmdStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStop.Click

        ' The buttons return to the idle state: start and history are enabled, and stop is
        ' disabled.
        cmdStart.Enabled = True
        cmdHistorico.Enabled = True
        cmdStop.Enabled = False

        ' The mask keeps every bit except the one with value 4, so only that flag in
        ' gintOnLineStatus is cleared; for example, 7 becomes 3.
        gintOnLineStatus = gintOnLineStatus And &HFFFFFFFB

        fblnIsParar = True

        HScrollBar1.Enabled = True

        Dim datasetMenu As DAO.Recordset
        Dim strSQL As String = ""
        Dim intMin, intMax As Integer
        Dim idestacao As Integer = 0
        Dim nome_tabela As String = ""
        intMin = 0
        intMax = 0

        ' This uses the same table and filter as Sub_GetIDandNomeEqui's caller in the fill
        ' routine, except that idestacao is passed here instead of a literal 0.
        Sub_GetIDandNomeEqui(idestacao, nome_tabela)
        Dim db As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        strSQL = "SELECT * FROM [" & nome_tabela & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY Index ASC ;"

        datasetMenu = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Rows come back in ascending Index order, so the first record gives the minimum and the
        ' last gives the maximum. For example, Index values 5 to 240 set the scroll range to
        ' 5..240 and sintSizeSequencia to 240. With no rows, the scroll range and
        ' sintSizeSequencia keep their previous values.
        If Not datasetMenu.EOF Then
            'Tamanho do Scroll Bar !
            datasetMenu.MoveFirst()
            intMin = CInt(datasetMenu.Fields.Item("Index").Value)
            datasetMenu.MoveLast()
            intMax = CInt(datasetMenu.Fields.Item("Index").Value)

            HScrollBar1.Minimum = intMin
            HScrollBar1.Maximum = intMax

            gstructDadosTrend.sintSizeSequencia = intMax
        End If

        ' Both the recordset and the database are closed on every path, because this method has no
        ' error handler between the open and these lines.
        datasetMenu.Close()
        db.Close()

        gblnIsCyclic = False

        ReDim sArray(fintQtdPontos, fintNumOfChan)
        ' sArray ends as Nothing. Any code that reads it afterwards needs it rebuilt, as
        ' Sub_FillArraySequenciaIndex does with its own ReDim.
        sArray = Nothing


    End Sub

    ''' <summary>
    ''' Marker clicks on the chart are received but have no effect.
    ''' </summary>
    Private Sub VbChartWin1_MouseClickMarkerEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.MarkerMouseEventArgs) Handles VbChartWin1.MouseClickMarkerEvent

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Setting MdiParent requires frmMain to be an MDI container, otherwise the assignment
        ' throws. The parent is then shown so the child has a visible host.
        Me.MdiParent = frmMain       ' Cria o form como filho do MDI
        frmMain.Show()
        ZoomStartClick = False
        ' The min/max search runs after InitializeComponent has created the controls, and before
        ' FormatChart.
        FindMinMaxSeriesValues()
        FormatChart()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        ' The timer is disabled first so that no further ticks fire while the form closes. The
        ' polling flag is then cleared, and fintIndexTotal returns to 0 before Close.
        tmrTrendWUI211.Enabled = False
        gblnIsCommPolling.IsCommPoll = False
        fintIndexTotal = 0
        Me.Close()

    End Sub
End Class
