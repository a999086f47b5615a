' Supports a channel chart form whose trend data is saved to a history database. Two lookups read
' a channel's sensor type and unit from configuration tables named after the current equipment.
' cmdStart_Click checks that the equipment is online and that a history file is chosen. It then
' calls Funbln_GetQtdChannelEnabled, which counts the checked channels, sizes the point buffer
' sArray and calls Sub_GetSequenciaIndex to continue the stored sequence numbering.
' Funbln_RefreshQtdChannelEnabled later recounts channels and adjusts the scan period and window,
' comparing against the fintNumOfChanBefore, fintVarreduraBefore and fintQtdPontosBefore fields.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraEditors
Imports DAO
Imports System.Math

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Works in two steps: the channel's row in the equipment's _Config table gives TipoSensor,
    ''' then Equip_Detail filtered by that TipoSensor and the equipment Index gives Unidade. A null
    ''' TipoSensor returns an empty string, and any runtime error jumps to the handler, which also
    ''' returns an empty string.
    ''' </summary>
    Public Function FunStrGetUnidade(ByVal pintCanal As Integer) As String
        Dim sSql1 As String = ""
        Dim mobjrsConfig As DAO.Recordset
        Dim mobjrsCadSensor As DAO.Recordset
        Dim lngIndex As Integer = 0
        Dim strNameEqui As String = ""
        Dim intTipoSensor As Integer
        Dim strUnidade As String

        On Error GoTo err_FunStrGetUnidade

        Call Sub_GetIDandNomeEqui(lngIndex, strNameEqui)

        ' The table name is built from the equipment name, so an equipment named ABC is read from
        ' [ABC_Config].
        sSql1 = "SELECT * FROM [" & strNameEqui & "_Config] Where IndexCanal = " & pintCanal & " ;"
        mobjrsConfig = gdbTrab.OpenRecordset(sSql1, RecordsetTypeEnum.dbOpenDynaset)

        If mobjrsConfig.EOF = False Then
            If IsDBNull(mobjrsConfig.Fields("TipoSensor").Value) Then
                FunStrGetUnidade = ""
                mobjrsConfig.Close()
                Exit Function
            Else
                intTipoSensor = mobjrsConfig.Fields("TipoSensor").Value
            End If

            ' Filtering by the equipment Index as well lets the same TipoSensor map to a different
            ' Unidade on each equipment.
            sSql1 = "SELECT * FROM Equip_Detail Where TipoSensor = " & intTipoSensor & " AND Index = " & lngIndex & ";"
            mobjrsCadSensor = gdbConst.OpenRecordset(sSql1, RecordsetTypeEnum.dbOpenDynaset)

            If mobjrsCadSensor.EOF = False Then
                strUnidade = mobjrsCadSensor.Fields("Unidade").Value
            End If

            mobjrsCadSensor.Close()
        End If

        mobjrsConfig.Close()
        FunStrGetUnidade = strUnidade
        Exit Function

err_FunStrGetUnidade:
        FunStrGetUnidade = ""
    End Function


    ''' <summary>
    ''' Runs the same _Config query as FunStrGetUnidade but returns TipoSensor itself, giving 0 both
    ''' when the channel has no row and when the field is null. With no error handler here, a failed
    ''' query raises to the caller.
    ''' </summary>
    Public Function FunStrGetTypeSensor(ByVal pintCanal As Integer) As Integer
        'Funcao para recuperar o Tipo do Sensor(TipoSensor)da tabela Equip_Config da DataBase
        Dim sSql1 As String = ""
        Dim mobjrs As DAO.Recordset
        Dim lngIndex As Integer = 0
        Dim strNameEqui As String = ""

        Call Sub_GetIDandNomeEqui(lngIndex, strNameEqui)

        sSql1 = "SELECT * FROM [" & strNameEqui & "_Config] Where IndexCanal = " & pintCanal & " ;"
        mobjrs = gdbTrab.OpenRecordset(sSql1, RecordsetTypeEnum.dbOpenDynaset)

        If mobjrs.EOF = False Then
            If IsDBNull(mobjrs.Fields("TipoSensor").Value) Then
                FunStrGetTypeSensor = 0
            Else
                FunStrGetTypeSensor = mobjrs.Fields("TipoSensor").Value
            End If
        Else
            FunStrGetTypeSensor = 0
        End If

        mobjrs.Close()
    End Function

    ''' <summary>
    ''' Scans sVecCanalSelected from index 0 through fintNumOfChan inclusive and returns True on the
    ''' first match; with no match the function keeps its default of False.
    ''' </summary>
    Public Function funblnChecaCanal(ByVal pintIndex As Integer) As Boolean
        Dim intCounter1 As Integer

        For intCounter1 = 0 To fintNumOfChan
            If sVecCanalSelected(intCounter1) = pintIndex Then
                funblnChecaCanal = True
                Exit Function
            End If
        Next
    End Function

    Public Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' Bit &H1 of gintOnLineStatus marks the equipment online; start is refused without it.
        If (gintOnLineStatus And &H1S) = 0 Then 'Funcao equivale a F03Flag$="ON"
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information) '"Equipamento não está on-Line!"
            Exit Sub
        End If
        ' Nothing and an empty path are tested separately because reading Length on Nothing would
        ' throw.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim counter As Short
        'Zera nome dos canais
        For counter = 1 To fArrayOfTextBox.Length - 1
            fArrayOfTextBox(counter).Text = ""
        Next
        fintStart = -1
        fintNumOfChan = 0

        ' The window size must be set before Funbln_GetQtdChannelEnabled, which sizes sArray from
        ' fintQtdPontos.
        fintQtdPontos = gstrucChart.PontosJanela

        If Funbln_GetQtdChannelEnabled() = False Then
            MsgBox(GetStrings(360 + gintLanguage), MsgBoxStyle.Information)  'Deve ser selecionado no mínimo 1 canal para exibir.
            ' On failure the polling flag is cleared and the buttons are left as they were.
            gblnIsCommPolling.IsCommPoll = False
            Exit Sub
        End If

        ' The buttons change and bit &H4 is set in gintOnLineStatus only after a channel count
        ' above zero and the history sequence have been read.
        cmdStart.Enabled = False
        cmdHistorico.Enabled = False
        cmdStop.Enabled = True
        HScrollBar1.Enabled = True
        gintOnLineStatus = gintOnLineStatus Or &H4S
        gblnIsCyclic = True
        fblnIsParar = True
    End Sub

    ''' <summary>
    ''' Counts sixteen channel boxes plus ambient temperature, so fintNumOfChan ranges from 0 to 17.
    ''' </summary>
    Private Function Funbln_GetQtdChannelEnabled() As Boolean
        Dim bytCounterX As Short
        Dim bytCounterZ As Short

        fintNumOfChan = 0


        Dim intIndex As Integer = 0
        Dim strEqup As String = ""

        Sub_GetIDandNomeEqui(intIndex, strEqup)

        ' a funcao esta setando a lista antes da leitura. NAO REDIMENSIONAR MAIS !!!
        ' acredito que o redimensionamento esta causando o problema do acesso a configuracao(point list) no 406. 
        Select Case intIndex
            ' fVecValorLeitura is sized from the equipment index: 1 or 6 gives bounds 0 to 10, 2
            ' or 5 gives 0 to 17, and any other index keeps its current size.
            Case 1, 6
                ReDim fVecValorLeitura(10)
            Case 2, 5
                ReDim fVecValorLeitura(17)
        End Select

        If chkCanal_1.Checked = True Then fintNumOfChan += 1
        If chkCanal_2.Checked = True Then fintNumOfChan += 1
        If chkCanal_3.Checked = True Then fintNumOfChan += 1
        If chkCanal_4.Checked = True Then fintNumOfChan += 1

        If chkCanal_5.Checked = True Then fintNumOfChan += 1
        If chkCanal_6.Checked = True Then fintNumOfChan += 1
        If chkCanal_7.Checked = True Then fintNumOfChan += 1
        If chkCanal_8.Checked = True Then fintNumOfChan += 1
        If chkCanal_9.Checked = True Then fintNumOfChan += 1

        If chkCanal_10.Checked = True Then fintNumOfChan += 1
        If chkCanal_11.Checked = True Then fintNumOfChan += 1
        If chkCanal_12.Checked = True Then fintNumOfChan += 1
        If chkCanal_13.Checked = True Then fintNumOfChan += 1
        If chkCanal_14.Checked = True Then fintNumOfChan += 1

        If chkCanal_15.Checked = True Then fintNumOfChan += 1
        If chkCanal_16.Checked = True Then fintNumOfChan += 1
        If chkTempAmb.Checked Then fintNumOfChan += 1        ' contar canal de temp. ambiente

        If fintNumOfChan = 0 Then  'test if none channel to be shown
            Funbln_GetQtdChannelEnabled = False
            Exit Function
        End If

        ' Both bounds are inclusive, so 60 points and 3 channels give 61 rows by 4 columns.
        ReDim sArray(fintQtdPontos, fintNumOfChan)
        For bytCounterX = 0 To UBound(sArray, 1)
            For bytCounterZ = 0 To UBound(sArray, 2)
                sArray(bytCounterX, bytCounterZ) = 0
            Next
        Next

        fintVarredura = gstrucChart.Varredura


        ' Fills the form fields fintSequencia and fintIndex by reference from the history file.
        Sub_GetSequenciaIndex(fintSequencia, fintIndex)
        Funbln_GetQtdChannelEnabled = True
    End Function

    ''' <summary>
    ''' Recounts channels like Funbln_GetQtdChannelEnabled but neither resizes fVecValorLeitura nor
    ''' reads the history sequence.
    ''' </summary>
    Private Function Funbln_RefreshQtdChannelEnabled() As Boolean
        Dim bytCounterX As Short
        Dim bytCounterZ As Short

        fintNumOfChan = 0

        If chkCanal_1.Checked = True Then fintNumOfChan += 1
        If chkCanal_2.Checked = True Then fintNumOfChan += 1
        If chkCanal_3.Checked = True Then fintNumOfChan += 1
        If chkCanal_4.Checked = True Then fintNumOfChan += 1

        If chkCanal_5.Checked = True Then fintNumOfChan += 1
        If chkCanal_6.Checked = True Then fintNumOfChan += 1
        If chkCanal_7.Checked = True Then fintNumOfChan += 1
        If chkCanal_8.Checked = True Then fintNumOfChan += 1
        If chkCanal_9.Checked = True Then fintNumOfChan += 1

        If chkCanal_10.Checked = True Then fintNumOfChan += 1
        If chkCanal_11.Checked = True Then fintNumOfChan += 1
        If chkCanal_12.Checked = True Then fintNumOfChan += 1
        If chkCanal_13.Checked = True Then fintNumOfChan += 1
        If chkCanal_14.Checked = True Then fintNumOfChan += 1

        If chkCanal_15.Checked = True Then fintNumOfChan += 1
        If chkCanal_16.Checked = True Then fintNumOfChan += 1
        If chkTempAmb.Checked Then fintNumOfChan += 1       ' contar entrada de temp. ambiente

        If fintNumOfChan = 0 Then  'test if none channel to be shown
            Funbln_RefreshQtdChannelEnabled = False
            Exit Function
        End If

        ' A non-positive scan period is replaced by 1000 and written back to gstrucChart.
        If gstrucChart.Varredura > 0 And gstrucChart.Varredura > 0 Then
            fintVarredura = gstrucChart.Varredura
        Else
            gstrucChart.Varredura = 1000
            fintVarredura = gstrucChart.Varredura
        End If

        ' The window grows by one point per call but shrinks at once: with fintQtdPontos 58 and
        ' PontosJanela 60, successive calls give 59 then 60. A non-positive PontosJanela resets
        ' both values to 60.
        If gstrucChart.PontosJanela > 0 And gstrucChart.PontosJanela > 0 Then
            If fintQtdPontos < gstrucChart.PontosJanela Then
                fintQtdPontos += 1
                Sub_FillArraySequenciaIndex()
            ElseIf fintQtdPontos > gstrucChart.PontosJanela Then
                fintQtdPontos = gstrucChart.PontosJanela
                Sub_FillArraySequenciaIndex()
            End If
        Else
            gstrucChart.PontosJanela = 60
            fintQtdPontos = gstrucChart.PontosJanela
        End If


        ' Sub_FillArraySequenciaIndex is called when the channel count changed or the window still
        ' differs from PontosJanela; otherwise sArray is resized keeping its contents.
        If fintNumOfChanBefore <> fintNumOfChan Then
            Sub_FillArraySequenciaIndex()
        ElseIf fintQtdPontos <> gstrucChart.PontosJanela Then
            Sub_FillArraySequenciaIndex()
        Else
            ReDim Preserve sArray(fintQtdPontos, fintNumOfChan)
        End If

        ' These copies are what the next call compares against.
        fintNumOfChanBefore = fintNumOfChan
        fintVarreduraBefore = fintVarredura
        fintQtdPontosBefore = fintQtdPontos

        Funbln_RefreshQtdChannelEnabled = True
    End Function

    ''' <summary>
    ''' Reads the last record of the equipment's _Grafico table in the history file. The next
    ''' sequence is that record's Sequencia plus 1, for example 7 gives 8, and its IndexTotal is
    ''' carried over. An empty table starts at 1 with IndexTotal 0, while a null Sequencia starts at
    ''' 1 and leaves fintIndexTotal unchanged.
    ''' </summary>
    Public Sub Sub_GetSequenciaIndex(ByRef fintSequencia As Integer, ByRef fintIndex As Integer)
        Dim SSQL As String = String.Empty
        Dim gbdHistorico As Database
        Dim grsHistorico As Recordset
        Dim intIndex As Integer = 0
        Dim strEqup As String = ""

        gbdHistorico = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Try

        Sub_GetIDandNomeEqui(intIndex, strEqup)

        SSQL = "SELECT * FROM [" & strEqup & "_Grafico] ;"

        grsHistorico = gbdHistorico.OpenRecordset(SSQL, RecordsetTypeEnum.dbOpenDynaset)
        If grsHistorico.EOF = False Then
            ' MoveLast positions on the final record of the dynaset, which supplies the values
            ' continued here.
            grsHistorico.MoveLast()
            If IsDBNull(grsHistorico.Fields("Sequencia").Value) Then
                fintSequencia = 1
            Else
                fintSequencia = grsHistorico.Fields("Sequencia").Value + 1
                fintIndexTotal = grsHistorico.Fields("IndexTotal").Value
            End If

            fintIndex = 0
        Else
            fintSequencia = 1
            fintIndex = 0
            fintIndexTotal = 0
        End If
        grsHistorico.Close()
        Finally
            ' Closing in Finally releases the history database even when the query throws.
            gbdHistorico.Close()
        End Try
        ' Reached only when no exception escaped, so the published sequence always comes from a
        ' completed read.
        gstructDadosTrend.sintHistoricoSequencia = fintSequencia
    End Sub

End Class
