' Calibration-screen handlers that turn button clicks and a timer tick into serial command frames
' and append them to the shared gAsyncCmmdSend array. A routine copies channel values from the
' working database into the PT100 or Cu10 grid. Every queuing handler first refuses to run while
' gblnIsCommPolling.IsCommPoll is set, then queues only when bit 0 of gintOnLineStatus is on. Most
' frames share one layout: the gbytID byte, an "@", the two bytes of gintSenhaCalibWUI211 high
' first, a command byte, a sub-byte and two data bytes, with a timeout of 1000 and a distinct
' CommandIndex. The read button toggles bit 64 of gintOnLineStatus and sets fillDataGrid, which
' funBlnUpdateCanais uses to pick the target grid.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.Data

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

#Region " Calibracao PT100- GROUP"

    ''' <summary>
    ''' Queues two frames back to back: command byte 13 under CommandIndex 78, then command byte 21
    ''' under CommandIndex 80, so they land in consecutive slots of gAsyncCmmdSend in that order.
    ''' Both carry a zero sub-byte and zero data.
    ''' </summary>
    Private Sub cmdZeroPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_1.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            ' The message text is GetStrings at 133 plus gintLanguage, and the same guard opens
            ' every queuing handler in this file.
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Any nonzero result of the mask counts as True, so only bit 0 decides; with it clear the
        ' click queues nothing and shows no message.
        If (gintOnLineStatus And 1) Then
            ' Grows the shared array by one and fills the new last slot. UBound needs
            ' gAsyncCmmdSend to be allocated already, and ReDim Preserve keeps the earlier entries
            ' on each append.
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            ' The password is split into high and low bytes: for 1234, 1234 \ 256 = 4 and 1234 Mod
            ' 256 = 210, giving Chr(4) + Chr(210).
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(13) + Chr(&H0) + Chr(&H0) + Chr(&H0)
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 78
            'Envia o BYTE Desabilitar Leitura para pausar a leitura enquanto grava
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(21) + Chr(&H0) + Chr(&H0) + Chr(&H0)
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 80
        End If

    End Sub

    ''' <summary>
    ''' Queues a single frame with command byte 14 and zero data under CommandIndex 79.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(14) + Chr(&H0) + Chr(&H0) + Chr(&H0)
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 79
        End If

    End Sub

    ''' <summary>
    ''' Queues command byte 22 with zero data under CommandIndex 81. Button13_Click sends the same
    ''' command byte, but with a code in the data bytes and under CommandIndex 401.
    ''' </summary>
    Private Sub cmdSpanPT100_1_Linha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_1_Linha.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(22) + Chr(&H0) + Chr(&H0) + Chr(&H0)
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 81
        End If
    End Sub

    Private Sub txtSpanPT100_75mV_Linha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpanPT100_75mV_Linha.TextChanged

    End Sub

    ''' <summary>
    ''' Validates the typed temperature before queuing command 23. An empty or non-numeric entry
    ''' shows message 250 and queues nothing, and the array is only grown after validation passes.
    ''' </summary>
    Private Sub cmdPT100_1Temp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPT100_1Temp.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim strTempEnv As String = ""
            Dim intTempEnvInInt As Integer = 0
            If txtPT100_1Temp_In.Text.Length > 0 Then
                If Not IsNumeric(txtPT100_1Temp_In.Text) Then
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' The value goes out in tenths as two bytes, high byte first. For example, "25.3"
                ' becomes 253 and is sent as Chr(0) + Chr(253). A negative value goes out as its
                ' 16-bit two's complement, so "-25.3" is sent as Chr(255) + Chr(3).
                intTempEnvInInt = CInt(CType(txtPT100_1Temp_In.Text, Single) * 10) And &HFFFF
                ' CInt rounds to the nearest tenth, so extra decimals are not kept: 25.36 becomes
                ' 253.6 and is sent as 254. IsNumeric and the Single conversion both follow the
                ' current culture's decimal separator.
                strTempEnv = Chr(intTempEnvInInt \ 256) + Chr(intTempEnvInInt Mod 256)
            Else
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            ' The sub-byte is 0 and the two temperature bytes take the data slot, so this frame
            ' has the same eight-character length as the other calibration frames.
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(23) + Chr(&H0) + strTempEnv
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 82
            ' Cleared only when a frame was queued; a failed validation leaves the previous output
            ' in place.
            txtPT100_1Temp_Out.Text = String.Empty
        End If
    End Sub

    Private Sub txtPT100_1Temp_Out_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPT100_1Temp_Out.TextChanged

    End Sub

#End Region

#Region " Calibracao PT100 - GROUP"

    ''' <summary>
    ''' The six correction buttons AC11 to AC16 all send command byte 18 with zero data. The
    ''' sub-byte is the button number minus one (10 to 15), and CommandIndex is the sub-byte plus
    ''' 44, so this AC13 handler sends sub-byte 12 under index 56.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC13.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim ValorCalibrar As String = ""
            'Pega o Valor para grava
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            ' ValorCalibrar is always two zero bytes in these correction handlers.
            ValorCalibrar = Chr(&H0) + Chr(&H0)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(12) + ValorCalibrar
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 56
        End If
    End Sub

    ''' <summary>
    ''' AC11 sends sub-byte 10 under CommandIndex 54.
    ''' </summary>
    Private Sub cmdCorrPT100mAC11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC11.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim ValorCalibrar As String = ""
            'Pega o Valor para grava
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            ValorCalibrar = Chr(&H0) + Chr(&H0)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(10) + ValorCalibrar
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 54
        End If
    End Sub

    ''' <summary>
    ''' AC12 sends sub-byte 11 under CommandIndex 55.
    ''' </summary>
    Private Sub cmdCorrPT100mAC12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC12.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim ValorCalibrar As String = ""
            'Pega o Valor para grava
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            ValorCalibrar = Chr(&H0) + Chr(&H0)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(11) + ValorCalibrar
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 55
        End If
    End Sub

    ''' <summary>
    ''' AC14 sends sub-byte &amp;HD (13) under CommandIndex 57.
    ''' </summary>
    Private Sub cmdCorrPT100mAC14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC14.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim ValorCalibrar As String = ""
            'Pega o Valor para grava
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            ValorCalibrar = Chr(&H0) + Chr(&H0)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(&HD) + ValorCalibrar
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 57
        End If
    End Sub

    ''' <summary>
    ''' AC15 sends sub-byte &amp;HE (14) under CommandIndex 58.
    ''' </summary>
    Private Sub cmdCorrPT100mAC15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC15.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim ValorCalibrar As String = ""
            'Pega o Valor para grava
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            ValorCalibrar = Chr(&H0) + Chr(&H0)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(&HE) + ValorCalibrar
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 58
        End If
    End Sub

    ''' <summary>
    ''' AC16 sends sub-byte &amp;HF (15) under CommandIndex 59.
    ''' </summary>
    Private Sub cmdCorrPT100mAC16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC16.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim ValorCalibrar As String = ""
            'Pega o Valor para grava
            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            ValorCalibrar = Chr(&H0) + Chr(&H0)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(&HF) + ValorCalibrar
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 59
        End If
    End Sub

#End Region

#Region " Ler canais de PT100 "

    ''' <summary>
    ''' Queues a channel-read request on each tick under CommandIndex 83. Unlike the calibration
    ''' frames, it has no ID, "@" or password prefix, only a start offset and a count as two
    ''' high-first 16-bit values.
    ''' </summary>
    Private Sub tmrLerCanais_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLerCanais.Tick
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            ' On a polling conflict the timer is stopped and the caption reset to "Ler", so no
            ' further ticks arrive until it is restarted. Bit 64 of gintOnLineStatus is left as it
            ' was.
            tmrLerCanais.Stop()
            tmrLerCanais.Enabled = False
            cmdLerPT100_1.Text = "Ler"
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            lngSend = UBound(gAsyncCmmdSend) + 1
            ' The slot is added before the equipment lookup, so an unrecognised ID still queues a
            ' frame, with a count of zero.
            ReDim Preserve gAsyncCmmdSend(lngSend)
            ' The start offset is always 0 here.
            Dim intOffSet As Integer = 0
            Dim intQtdComponentes As Integer = 0
            Dim intIDEquip As Integer = 0
            Dim strNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(intIDEquip, strNomeEquip)
            ' Equipment ID 1 or 6 requests 10 components, ID 5 requests 16, and any other ID
            ' leaves 0. For ID 5 the buffer is Chr(0) + Chr(0) + Chr(0) + Chr(16).
            Select Case intIDEquip
                Case 1
                    intQtdComponentes = 10
                Case 5
                    intQtdComponentes = 16
                Case 6
                    intQtdComponentes = 10
            End Select
            strBufToSend = Chr(intOffSet \ 256) + Chr(intOffSet Mod 256) + Chr(intQtdComponentes \ 256) + Chr(intQtdComponentes Mod 256)
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 83
        End If
    End Sub

    ''' <summary>
    ''' Toggles reading by the button caption. "Ler", compared case-insensitively, sets bit 64 of
    ''' gintOnLineStatus and shows "Parar"; any other caption clears bit 64 and shows "Ler".
    ''' fillDataGrid is reset to 0 on both paths, so funBlnUpdateCanais writes to the PT100 grid.
    ''' </summary>
    Private Sub cmdLerPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerPT100_1.Click
        fillDataGrid = 0
        If StrComp(cmdLerPT100_1.Text, "Ler", CompareMethod.Text) = 0 Then
            gintOnLineStatus = gintOnLineStatus Or 64
            cmdLerPT100_1.Text = "Parar"
        Else
            cmdLerPT100_1.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And (Not 64)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the range query yields at least one row. It stays False when the
    ''' total from MCO_FunInt_GetTotalInput is zero or no rows fall in the range.
    ''' </summary>
    Function funBlnUpdateCanais() As Boolean
        funBlnUpdateCanais = False
        Dim intItera As Integer = 0
        Dim intOffSet As Integer = 0
        Dim intQtdComponentes As Integer = 0
        Dim strTabela As String = ""

        'Total de componentes
        Call Sub_GetIDandNomeEqui(intQtdComponentes, strTabela)
        ' The table name from Sub_GetIDandNomeEqui is placed inside brackets with the "_Modbus"
        ' suffix. Its first output, held in intQtdComponentes, is the value later passed to
        ' MCO_FunInt_GetTotalInput.
        Dim strQuery1 As String = "SELECT * " & _
                                 "FROM [" & strTabela & "_Modbus] " & _
                                 "WHERE Mnemonico = 'EAI1' ; "
        Dim dtsrcs As DAO.Recordset = gdbTrab.OpenRecordset(strQuery1, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' If no EAI1 row exists, intOffSet stays 0 and the range below starts at offset 0.
        If Not (dtsrcs.EOF) Then
            intOffSet = dtsrcs.Fields("Offset").Value
        End If
        dtsrcs.Close()


        'Le o total de componentes que podem ser lido do CLP
        Dim lngTotalToRead As Integer = MCO_FunInt_GetTotalInput(intQtdComponentes)

        If (lngTotalToRead <> 0) Then
            ' The range covers lngTotalToRead offsets starting at the EAI1 offset: with offset 100
            ' and a total of 10 it selects Offset 100 through 109.
            strQuery1 = "SELECT * " & _
                            "FROM [" & strTabela & "_Modbus] " & _
                            "WHERE Offset >= " & intOffSet & " AND " & _
                            "Offset <= " & intOffSet + lngTotalToRead - 1
            dtsrcs = gdbTrab.OpenRecordset(strQuery1, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' The Finally closes this second recordset even when a grid write throws; the first
            ' recordset was already closed outside the Try.
            Try
            If Not (dtsrcs.EOF) Then
                Dim lngvalor As Integer = 0
                Dim fValor As Single = 0.0
                ' Each record fills the next grid row starting at row 0, so the grid must already
                ' hold at least as many rows as records returned, or Rows(index) throws.
                While Not (dtsrcs.EOF)
                    fValor = dtsrcs.Fields("Valor").Value
                    ' fillDataGrid 0 targets the PT100 grid and 1 the Cu10 grid. Any other value
                    ' walks the records without writing anything, yet the function still returns
                    ' True.
                    If fillDataGrid = 0 Then
                        dgPT100_Canais.Rows(lngvalor).Cells("Valor").Value = CSng(fValor)
                    ElseIf fillDataGrid = 1 Then
                        dgCu10_Canais.Rows(lngvalor).Cells("dgCu10Column_Valor").Value = CSng(fValor)
                    End If
                    lngvalor += 1
                    dtsrcs.MoveNext()
                End While
                If fillDataGrid = 0 Then
                    dgPT100_Canais.Refresh()
                ElseIf fillDataGrid = 1 Then
                    dgCu10_Canais.Refresh()
                End If
                funBlnUpdateCanais = True
            End If
            Finally
                dtsrcs.Close()
            End Try
        End If
    End Function

    Private Sub dgPT100_Canais_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPT100_Canais.CellContentClick

    End Sub

#End Region

    ''' <summary>
    ''' Sends command 24 with the nUDSerial value in the data bytes, high first, under CommandIndex
    ''' 85. For 1000 that is Chr(3) + Chr(232).
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(24) + Chr(&H0) + _
                                          Chr(nUDSerial.Value \ 256) + Chr(nUDSerial.Value Mod 256)
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 85
        End If
    End Sub

    ''' <summary>
    ''' Sends command 22 with code 6 when optWUI211_10 is checked and 5 otherwise, as Chr(0) +
    ''' Chr(6) or Chr(0) + Chr(5), under CommandIndex 401. These are the same values
    ''' tmrLerCanais_Tick switches on as equipment IDs.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdTrocaWUI211.Click
        Dim lngSend As Long
        Dim strBufToSend As String = ""

        'Antes de tudo verifica se pode usar comunicacao serial
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSend)
            Dim intCod As Integer = 0

            If optWUI211_10.Checked = True Then
                intCod = 6
            Else
                intCod = 5
            End If


            strBufToSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(22) + Chr(&H0) + _
                                          Chr(intCod \ 256) + Chr(intCod Mod 256)
            gAsyncCmmdSend(lngSend).Buffer = strBufToSend
            gAsyncCmmdSend(lngSend).TimeOut = 1000
            gAsyncCmmdSend(lngSend).CommandIndex = 401
        End If
    End Sub
End Class
