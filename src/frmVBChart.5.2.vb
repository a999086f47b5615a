' Reads channel settings and units from DAO databases and prepares the shared state for a
' trend-chart capture on this form. The start click checks the online flag and the history file
' path, then resets the counters. Funbln_GetQtdChannelEnabled counts the checked channel boxes,
' sizes sArray and gets the next sequence number from the history file through
' Sub_GetSequenciaIndex. Funbln_RefreshQtdChannelEnabled recounts the channels and brings
' fintQtdPontos and fintVarredura into line with gstrucChart, keeping the previous counts for the
' next call. The lookup functions use Sub_GetIDandNomeEqui for the equipment index and name, which
' picks the "<name>_Config" table.
Imports DAO

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up a unit in two steps: the channel's TipoSensor from the equipment's _Config table in
    ''' gdbTrab, then Unidade from Equip_Detail in gdbConst for that sensor type and equipment
    ''' index. Returns "" on a null sensor type or any runtime error, and Nothing (the String
    ''' default) when either query finds no row.
    ''' </summary>
    Public Function FunStrGetUnidade(ByVal pintCanal As Integer) As String
        Dim strSelect As String = ""
        Dim rdo As Recordset, rdo_ As Recordset
        Dim lintIndexEquipamento As Integer = 0
        Dim strNomeOficialEquipamento As String = ""

        On Error GoTo TratarErro

        Sub_GetIDandNomeEqui(lintIndexEquipamento, strNomeOficialEquipamento)

        ' The equipment name goes inside brackets as the table name, and the channel number is
        ' joined in unquoted as a numeric literal.
        strSelect = "SELECT * FROM [" & strNomeOficialEquipamento & "_Config]" & " Where IndexCanal = " & pintCanal & " ;"
        rdo = gdbTrab.OpenRecordset(strSelect, RecordsetTypeEnum.dbOpenDynaset)
        If Not (rdo.EOF) Then
            If IsDBNull(rdo.Fields("TipoSensor").Value) Then
                FunStrGetUnidade = ""
                rdo.Close()
                ' Jumping past the shared rdo.Close below avoids closing this recordset a second
                ' time.
                GoTo FunctionEnding
            End If

            Dim fintTipoSensor As Integer = rdo.Fields("TipoSensor").Value

            strSelect = "SELECT * FROM Equip_Detail" _
            & " " & "Where TipoSensor" & " = " & fintTipoSensor _
            & " AND " & "Index" & " = " & lintIndexEquipamento & ";"
            rdo_ = gdbConst.OpenRecordset(strSelect, RecordsetTypeEnum.dbOpenDynaset)
            If Not (rdo_.EOF) Then
                FunStrGetUnidade = rdo_.Fields("Unidade").Value
            End If
            rdo_.Close()
        End If
        rdo.Close()

        ' Leaving here keeps a successful result from falling into TratarErro, which would blank
        ' it.
        Exit Function

TratarErro:
        FunStrGetUnidade = ""
FunctionEnding:
    End Function
    ''' <summary>
    ''' Uses the same _Config query as FunStrGetUnidade but has no error handler, so database errors
    ''' reach the caller. Returns 0 when the channel has no row or its TipoSensor is null.
    ''' </summary>
    Public Function FunStrGetTypeSensor(ByVal pintCanal As Integer) As Integer
        Dim strSelect As String = ""
        Dim rdo As Recordset
        Dim lintIndexEquipamento As Integer = 0
        Dim strNomeOficialEquipamento As String = ""

        Sub_GetIDandNomeEqui(lintIndexEquipamento, strNomeOficialEquipamento)

        strSelect = "SELECT * FROM [" & strNomeOficialEquipamento & "_Config]" & " Where IndexCanal = " & pintCanal & " ;"
        rdo = gdbTrab.OpenRecordset(strSelect, RecordsetTypeEnum.dbOpenDynaset)
        If Not (rdo.EOF) Then
            If IsDBNull(rdo.Fields("TipoSensor").Value) Then
                FunStrGetTypeSensor = 0
            Else
                FunStrGetTypeSensor = rdo.Fields("TipoSensor").Value
            End If
        Else
            FunStrGetTypeSensor = 0
        End If
        rdo.Close()
    End Function
    ''' <summary>
    ''' Scans sVecCanalSelected from 0 through fintNumOfChan inclusive, so a count of 3 checks
    ''' indexes 0 to 3. Returns True on the first match and False (the Boolean default) otherwise.
    ''' </summary>
    Public Function funblnChecaCanal(ByVal pintIndex As Integer) As Boolean
        Dim lintNumOfChans As Integer = fintNumOfChan
        Dim x As Integer

        For x = 0 To lintNumOfChans
            If sVecCanalSelected(x) = pintIndex Then
                funblnChecaCanal = True
                Exit For
            End If
        Next
    End Function

    Public Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' Bit test: only the OnLine flag of gintOnLineStatus matters. The message id 359 plus
        ' gintLanguage picks the text for the current language.
        If (gintOnLineStatus And eintOnLineStatus.OnLine) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The Nothing check must come first, because reading Length on Nothing at the next test
        ' would throw.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr _
       & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr _
       & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim lintIndex As Short = 0
        ' The loop starts at 1, so the box at index 0 keeps its text.
        For lintIndex = 1 To fArrayOfTextBox.Length - 1
            fArrayOfTextBox(lintIndex).Text = ""
        Next

        fintStart = -1
        fintNumOfChan = 0
        ' Must be set before Funbln_GetQtdChannelEnabled, which sizes sArray from fintQtdPontos.
        fintQtdPontos = gstrucChart.PontosJanela

        If Funbln_GetQtdChannelEnabled() = False Then
            MsgBox(GetStrings(360 + gintLanguage), MsgBoxStyle.Information)
            gblnIsCommPolling.IsCommPoll = False
            Exit Sub
        End If

        cmdStart.Enabled = False : cmdHistorico.Enabled = False : cmdStop.Enabled = True
        HScrollBar1.Enabled = True
        ' Or adds the OnSTD bit while keeping OnLine and any other bits already set.
        gintOnLineStatus = gintOnLineStatus Or eintOnLineStatus.OnSTD

        gblnIsCyclic = True

        fblnIsParar = True
    End Sub

    ''' <summary>
    ''' Returns False when no box is checked and leaves sArray as it was; otherwise it resizes and
    ''' zeroes sArray and loads the sequence state from the history file.
    ''' </summary>
    Private Function Funbln_GetQtdChannelEnabled() As Boolean
        Dim lintIndex As Short = 0
        Dim lintNumOfVar As Short = 0
        fintNumOfChan = 0

        Dim lintIndexEquipamento As Integer = 0
        Dim strNomeOficialEquipamento As String = ""
        Sub_GetIDandNomeEqui(lintIndexEquipamento, strNomeOficialEquipamento)

        ' Upper bounds 10 and 17 give 11 or 18 elements; other equipment indexes leave
        ' fVecValorLeitura unchanged.
        Select Case lintIndexEquipamento
            Case 1, 6
                ReDim fVecValorLeitura(10)
            Case 2, 5
                ReDim fVecValorLeitura(17)
        End Select


        ' Sixteen channel boxes plus the ambient-temperature box, so the count ranges from 0 to
        ' 17.
        If chkCanal_1.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_2.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_3.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_4.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_5.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_6.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_7.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_8.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_9.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_10.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_11.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_12.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_13.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_14.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_15.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_16.Checked Then fintNumOfChan = fintNumOfChan + 1

        If chkTempAmb.Checked Then fintNumOfChan = fintNumOfChan + 1

        If fintNumOfChan = 0 Then
            Funbln_GetQtdChannelEnabled = False
        Else
            ' Upper bounds are points by channels: 60 points and 3 channels give 61 x 4 cells,
            ' each set to "0".
            ReDim sArray(fintQtdPontos, fintNumOfChan)
            For lintNumOfVar = 0 To UBound(sArray, 1)
                For lintIndex = 0 To UBound(sArray, 2)
                    sArray(lintNumOfVar, lintIndex) = CStr(0)
                Next
            Next
            fintVarredura = gstrucChart.Varredura

            ' Opens the history file; any failure there propagates out of this function and the
            ' start click.
            Sub_GetSequenciaIndex(fintSequencia, fintIndex)

            Funbln_GetQtdChannelEnabled = True
        End If
    End Function

    ''' <summary>
    ''' Called repeatedly during capture; it compares the new channel and point counts with the ones
    ''' saved at the end of the previous call.
    ''' </summary>
    Private Function Funbln_RefreshQtdChannelEnabled() As Boolean
        fintNumOfChan = 0

        If chkCanal_1.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_2.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_3.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_4.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_5.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_6.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_7.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_8.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_9.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_10.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_11.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_12.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_13.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_14.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_15.Checked Then fintNumOfChan = fintNumOfChan + 1
        If chkCanal_16.Checked Then fintNumOfChan = fintNumOfChan + 1

        If chkTempAmb.Checked Then fintNumOfChan = fintNumOfChan + 1

        If fintNumOfChan = 0 Then
            Funbln_RefreshQtdChannelEnabled = False
        Else
            ' A scan interval of zero or less is replaced with 1000 and written back to
            ' gstrucChart.
            If gstrucChart.Varredura > 0 And gstrucChart.Varredura > 0 Then
                fintVarredura = gstrucChart.Varredura
            Else
                gstrucChart.Varredura = 1000
                fintVarredura = gstrucChart.Varredura
            End If

            If gstrucChart.PontosJanela > 0 And gstrucChart.PontosJanela > 0 Then
                ' Grows the window one point per call toward PontosJanela, or shrinks it at once:
                ' with PontosJanela 60, a count of 58 becomes 59 here.
                If fintQtdPontos < gstrucChart.PontosJanela Then
                    fintQtdPontos += 1
                    Sub_FillArraySequenciaIndex()
                ElseIf fintQtdPontos > gstrucChart.PontosJanela Then
                    fintQtdPontos = gstrucChart.PontosJanela
                    Sub_FillArraySequenciaIndex()
                End If
            Else
                ' A window size of zero or less defaults to 60 points, written back to
                ' gstrucChart.
                gstrucChart.PontosJanela = 60
                fintQtdPontos = gstrucChart.PontosJanela
            End If

            ' A changed channel count or an unfinished window goes through
            ' Sub_FillArraySequenciaIndex; otherwise sArray is redimensioned with its existing
            ' values kept.
            If fintNumOfChanBefore <> fintNumOfChan Then
                Sub_FillArraySequenciaIndex()
            ElseIf fintQtdPontos <> gstrucChart.PontosJanela Then
                Sub_FillArraySequenciaIndex()
            Else
                ReDim Preserve sArray(fintQtdPontos, fintNumOfChan)
            End If

            ' Saved so the next call can detect changes.
            fintNumOfChanBefore = fintNumOfChan
            fintVarreduraBefore = fintVarredura
            fintQtdPontosBefore = fintQtdPontos

            Funbln_RefreshQtdChannelEnabled = True
        End If
    End Function
    ''' <summary>
    ''' The ByRef parameters share their names with form fields and shadow them here. Callers pass
    ''' those fields, so the results land in them.
    ''' </summary>
    Sub Sub_GetSequenciaIndex(ByRef fintSequencia As Integer, ByRef fintIndex As Integer)
        Dim strSelect As String = String.Empty
        Dim rdo As Recordset
        Dim lintIndexEquipamento As Integer = 0
        Dim strNomeOficialEquipamento As String = ""
        Dim dbTrendFile As Database

        ' Opens the history file as a separate database that is closed before the method returns.
        dbTrendFile = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        Sub_GetIDandNomeEqui(lintIndexEquipamento, strNomeOficialEquipamento)

        strSelect = "SELECT * FROM [" & strNomeOficialEquipamento & "_Grafico] ;"
        Try
            rdo = dbTrendFile.OpenRecordset(strSelect, RecordsetTypeEnum.dbOpenDynaset)
        Catch
            dbTrendFile.Close()
            ' Closes the history database before rethrowing, so a failed query does not leave it
            ' open.
            Throw
        End Try
        If Not (rdo.EOF) Then
            ' The query has no ORDER BY, so "last" is the final record in the recordset's own
            ' order.
            rdo.MoveLast()

            If IsDBNull(rdo.Fields("Sequencia").Value) Then
                ' With a null Sequencia, fintIndexTotal keeps whatever value it had before.
                fintSequencia = 1
            Else
                ' The next sequence follows the stored one: a last Sequencia of 7 gives 8.
                fintSequencia = rdo.Fields("Sequencia").Value + 1
                fintIndexTotal = rdo.Fields("IndexTotal").Value
            End If

            fintIndex = 0
        Else
            fintSequencia = 1
            fintIndex = 0
            fintIndexTotal = 0
        End If
        rdo.Close()

        dbTrendFile.Close()

        ' Also stored in gstructDadosTrend so other code can read the current sequence number.
        gstructDadosTrend.sintHistoricoSequencia = fintSequencia
    End Sub

End Class
