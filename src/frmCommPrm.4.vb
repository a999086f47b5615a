' Reads and changes the communication parameters of a two-port device from this form, and hands
' the result back to frmOnline. Fun_BlnReadCommPrmWBT306 opens a serial or Ethernet link and sends
' one read request for seven 16-bit words. It checks the reply's CRC, address and exception code,
' then decodes ID, baud rate index, parity index and response delay for each port into the text
' boxes, combos and delay spinners. cmdEnviar_Click works out the device from the scan results,
' calls the matching change routine and, for listed device IDs, refreshes the port status with a
' Report ID command. cmdFechar_Click copies the current ID and port settings back into frmOnline,
' closes this form and reruns the search there.
Option Strict Off
Option Explicit On

Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the whole reply was decoded and every control was filled. Every
    ''' failure shows its own message and returns False.
    ''' </summary>
    Function Fun_BlnReadCommPrmWBT306(ByVal pintAddress As Integer, ByVal pintID As Integer, ByVal pstrEquip As String) As Boolean
        Dim blnFuncaoOK As Boolean
        Dim rstDBBaudrate As DAO.Recordset
        Dim rstDBParidade As DAO.Recordset
        Dim blnReadOK As Boolean
        Dim bYTDadosRecebidos As String
        Dim strDado As String
        Dim intCount As Integer
        Dim intIndexBaudRateP1 As Integer
        Dim intIndexParidadeP1 As Integer
        Dim intIndexBaudRateP2 As Integer
        Dim intIndexParidadeP2 As Integer
        Dim intCurrentDRP1 As Integer
        Dim intCurrentDRP2 As Integer
        Dim intIndexProcuraOff As Integer
        Dim intPosicao As Integer

        Dim strSQLDB1 As String
        Dim strEscrita As String
        Dim strMnemonico As String
        Dim intTamResp As Integer
        Dim intFirmwareVersaoPrincipal As Integer
        Dim intFirmwareVersaoSecundaria As Integer
        Dim intFirmwareTipoEquipamento As Integer


        ' The result defaults to False, so each early Exit Function and the shared error label
        ' report failure without setting it again.
        Fun_BlnReadCommPrmWBT306 = False


        ' Any runtime error, including a delay value the NumericUpDown controls refuse, jumps to
        ' the same handler as the explicit PARM_DEF_ERRO jumps.
        On Error GoTo funAtualizaPrmComDefault_Error

        ' Builds the port setting with 8 data bits and 1 stop bit from the global parity, ignoring
        ' case. For example "odd" gives "O,8,1", and any other text, empty included, gives
        ' "N,8,1".
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnFuncaoOK = False
        strDado = vbNullString
        ' A True flag from the check means there is a problem, described in strDado. The function
        ' stops before the wait cursor is set, so nothing needs undoing.
        MCO_SubChecaPortaCom(blnFuncaoOK, strDado)
        If blnFuncaoOK Then
            MsgBox(strDado, MsgBoxStyle.Critical, gcstPrgExcp)
            Exit Function
        End If

        ' A connection type below 2 is a serial port, which is set up with the global baud rate
        ' and port number; 2 connects over Ethernet; other values touch neither.
        If gbytTipoConexao < 2 Then
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber Then Exit Function
        ElseIf gbytTipoConexao = 2 Then
            sub_ConnectEneth()
        End If

        Application.UseWaitCursor = True

        '**** Coleta os dados para leitura da PORTA 1 ****
        strMnemonico = "END"
        ' Looks up the register offset of the "END" mnemonic for this equipment; -1 means it is
        ' not defined and is treated as an internal error.
        intIndexProcuraOff = MDB_FunGetOffsetFromMnemonico(strMnemonico, pstrEquip)
        If intIndexProcuraOff = -1 Then
            GoTo PARM_DEF_ERRO
        End If
        strSQLDB1 = vbNullString
        ' Request frame: address, function 3, start offset as high byte 0 and low byte, then word
        ' count 0 and 7. The offset must fit in one byte. The seven words are decoded below as ID,
        ' then baud, parity and delay for each port.
        strSQLDB1 = Chr(pintAddress) & Chr(&H3) & Chr(0) & Chr(intIndexProcuraOff) & Chr(0) + Chr(&H7)

        ' Expected reply length passed to the send and receive routine.
        intTamResp = 17
        intCount = 1
        ' The loop body runs once with intCount = 1, which is also passed as the port number. A
        ' pass that does not reach Exit Do fails at the check at the end of the loop, so there is
        ' no retry.
        Do While (intCount < 2)
            bYTDadosRecebidos = vbNullString
            ' A failed exchange shows the communication error message, resets the status label and
            ' cursor, and leaves.
            blnReadOK = MCO_FunboolEnvRecDado(CByte(intCount), strSQLDB1, bYTDadosRecebidos, CShort(intTamResp), False, 100)

            If Not blnReadOK Then
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(102 + gintLanguage))
                lblInformacao1.Text = GetStrings(203 + gintLanguage)
                Application.UseWaitCursor = False
                Exit Function
            End If

            ' Message pumping is done only for serial links, to keep the form responsive between
            ' send and decode.
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If

            'Inicializa variáveis e chama rotina de Comunicação

            MCO_Sub_GeraCRC_TCP_Com(bYTDadosRecebidos)

            ' Replies of two characters or fewer skip every check and fall through to the failure
            ' message at the end of the loop.
            If Len(bYTDadosRecebidos) > 2 Then
                If MCO_funbool_ComparaCRC(bYTDadosRecebidos) = True Then
                    ' The first byte must echo the requested address. A second byte of &H83 is the
                    ' device's exception reply, and its third byte is shown as the code.
                    If Asc(Mid(bYTDadosRecebidos, 1, 1)) = pintAddress Then
                        If Asc(Mid(bYTDadosRecebidos, 2, 1)) <> &H83 Then
                            'Verifica se o comando foi bem sucedido

                            Dim lintNumBytes As Integer = Asc(Mid(bYTDadosRecebidos, 3, 1))

                            ' Removes the address, function and byte count header and the two
                            ' trailing CRC characters. Decoding then uses fixed positions and
                            ' ignores lintNumBytes.
                            bYTDadosRecebidos = Mid(bYTDadosRecebidos, 4)
                            bYTDadosRecebidos = Mid(bYTDadosRecebidos, 1, Len(bYTDadosRecebidos) - 2)

                            ' Held True while the controls below are filled from code, and cleared
                            ' on every exit path that follows.
                            fblnFlagDoNothing = True

                            intPosicao = 1

                            'recupera ID
                            Dim shtAtualId As Short = (Asc(Mid(bYTDadosRecebidos, intPosicao, 1)) * 256) + Asc(Mid(bYTDadosRecebidos, intPosicao + 1, 1))

                            txtAtualIDP1.Text = CStr(shtAtualId)
                            cmbNovoIDP1.SelectedIndex = shtAtualId - 1
                            cmbNovoIDP2.SelectedIndex = shtAtualId - 1

                            intPosicao = intPosicao + 2

                            'recupera baud rate
                            intIndexBaudRateP1 = (Asc(Mid(bYTDadosRecebidos, intPosicao, 1)) * 256) + Asc(Mid(bYTDadosRecebidos, intPosicao + 1, 1))

                            ' The baud label comes from the BaudRate table row with the same
                            ' Index; if there is no row the text keeps its old value. The raw
                            ' index is also the combo index, so combo order must match the table.
                            strEscrita = "SELECT * FROM BaudRate WHERE Index = " & CStr(intIndexBaudRateP1) & " ; "
                            rstDBBaudrate = gdbConst.OpenRecordset(strEscrita, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If Not rstDBBaudrate.EOF Then
                                txtAtualBaudRateP1.Text = rstDBBaudrate.Fields("Taxa").Value
                            End If
                            rstDBBaudrate.Close()

                            cmbNovoBaudRateP1.SelectedIndex = intIndexBaudRateP1

                            intPosicao = intPosicao + 2

                            'recupera paridade
                            intIndexParidadeP1 = (Asc(Mid(bYTDadosRecebidos, intPosicao, 1)) * 256) + Asc(Mid(bYTDadosRecebidos, intPosicao + 1, 1))

                            ' The parity label is looked up the same way in the Paridade table,
                            ' and its index selects the parity combo directly.
                            strEscrita = "SELECT * FROM Paridade WHERE Index = " & CStr(intIndexParidadeP1) & " ; "
                            rstDBParidade = gdbConst.OpenRecordset(strEscrita, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If Not rstDBParidade.EOF Then
                                txtAtualParidadeP1.Text = rstDBParidade.Fields("Paridade").Value
                            End If
                            rstDBParidade.Close()

                            cmbNovoParidadeP1.SelectedIndex = intIndexParidadeP1

                            ' A True return from the firmware query counts as an error. The
                            ' secondary version chosen here sets which delay formula applies to
                            ' both ports.
                            If FunGetFirmwareVersion(intFirmwareVersaoPrincipal, intFirmwareVersaoSecundaria, intFirmwareTipoEquipamento) Then
                                GoTo PARM_DEF_ERRO
                            End If
                            intPosicao = intPosicao + 2

                            'Recupera DR
                            intCurrentDRP1 = (Asc(Mid(bYTDadosRecebidos, intPosicao, 1)) * 256) + Asc(Mid(bYTDadosRecebidos, intPosicao + 1, 1))
                            If intFirmwareVersaoSecundaria >= 1 Then
                                'Validação para firmware 62.30 ou maior
                                Select Case intIndexBaudRateP1
                                    Case Is >= 3
                                        nUDDelayRespostaP1.Minimum = 2
                                        nUDDelayRespostaP1.Value = intCurrentDRP1 + 2
                                    Case 2
                                        nUDDelayRespostaP1.Minimum = 3
                                        nUDDelayRespostaP1.Value = intCurrentDRP1 + 3
                                    Case 1
                                        nUDDelayRespostaP1.Minimum = 4
                                        nUDDelayRespostaP1.Value = intCurrentDRP1 + 4
                                    Case 0
                                        nUDDelayRespostaP1.Minimum = 5
                                        nUDDelayRespostaP1.Value = intCurrentDRP1 + 5
                                    Case Else
                                        GoTo PARM_DEF_ERRO
                                End Select
                                ' The text box shows the computed delay from the spinner, not the
                                ' raw word.
                                txtDR1Atual.Text = nUDDelayRespostaP1.Value
                            Else
                                ' Older firmware: shown delay = (k + raw) * 3, with k = 1, 2, 3 or
                                ' 5, and minimum 3k. Baud index 1 with raw 2 gives (3+2)*3 = 15,
                                ' with minimum 9.
                                Select Case intIndexBaudRateP1
                                    Case Is >= 3
                                        nUDDelayRespostaP1.Minimum = 3
                                        nUDDelayRespostaP1.Value = (1 + intCurrentDRP1) * 3
                                    Case 2
                                        nUDDelayRespostaP1.Minimum = 6
                                        nUDDelayRespostaP1.Value = (2 + intCurrentDRP1) * 3
                                    Case 1
                                        nUDDelayRespostaP1.Minimum = 9
                                        nUDDelayRespostaP1.Value = (3 + intCurrentDRP1) * 3
                                    Case 0
                                        nUDDelayRespostaP1.Minimum = 15
                                        nUDDelayRespostaP1.Value = (5 + intCurrentDRP1) * 3
                                    Case Else
                                        GoTo PARM_DEF_ERRO
                                End Select
                                txtDR1Atual.Text = nUDDelayRespostaP1.Value
                            End If

                            ' Port 2 data starts at position 9. Layout: ID 1-2, baud1 3-4, parity1
                            ' 5-6, delay1 7-8, baud2 9-10, parity2 11-12, delay2 13-14.
                            intPosicao = intPosicao + 2

                            ' Port 2 has no ID word of its own; it shows the same ID as port 1.
                            txtAtualIDP2.Text = CStr(shtAtualId)
                            'recupera baud rate
                            intIndexBaudRateP2 = (Asc(Mid(bYTDadosRecebidos, intPosicao, 1)) * 256) + Asc(Mid(bYTDadosRecebidos, intPosicao + 1, 1))

                            strEscrita = "SELECT * FROM BaudRate WHERE Index = " & CStr(intIndexBaudRateP2) & " ; "
                            rstDBBaudrate = gdbConst.OpenRecordset(strEscrita, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If Not rstDBBaudrate.EOF Then
                                txtAtualBaudRateP2.Text = rstDBBaudrate.Fields("Taxa").Value
                            End If
                            rstDBBaudrate.Close()
                            cmbNovoBaudRateP2.SelectedIndex = intIndexBaudRateP2


                            intPosicao = intPosicao + 2
                            'recupera paridade
                            intIndexParidadeP2 = (Asc(Mid(bYTDadosRecebidos, intPosicao, 1)) * 256) + Asc(Mid(bYTDadosRecebidos, intPosicao + 1, 1))

                            strEscrita = "SELECT * FROM Paridade WHERE Index = " & CStr(intIndexParidadeP2) & " ; "
                            rstDBParidade = gdbConst.OpenRecordset(strEscrita, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If Not rstDBParidade.EOF Then
                                txtAtualParidadeP2.Text = rstDBParidade.Fields("Paridade").Value
                            End If
                            rstDBParidade.Close()

                            cmbNovoParidadeP2.SelectedIndex = intIndexParidadeP2

                            intPosicao = intPosicao + 2
                            intCurrentDRP2 = (Asc(Mid(bYTDadosRecebidos, intPosicao, 1)) * 256) + Asc(Mid(bYTDadosRecebidos, intPosicao + 1, 1))


                            ' Port 2 uses the same two delay formulas as port 1, keyed by its own
                            ' baud index and the same firmware version.
                            If intFirmwareVersaoSecundaria >= 1 Then
                                'Validação para firmware 62.30 ou maior
                                Select Case intIndexBaudRateP2
                                    Case Is >= 3
                                        nUDDelayRespostaP2.Minimum = 2
                                        nUDDelayRespostaP2.Value = intCurrentDRP2 + 2
                                    Case 2
                                        nUDDelayRespostaP2.Minimum = 3
                                        nUDDelayRespostaP2.Value = intCurrentDRP2 + 3
                                    Case 1
                                        nUDDelayRespostaP2.Minimum = 4
                                        nUDDelayRespostaP2.Value = intCurrentDRP2 + 4
                                    Case 0
                                        nUDDelayRespostaP2.Minimum = 5
                                        nUDDelayRespostaP2.Value = intCurrentDRP2 + 5
                                    Case Else
                                        GoTo PARM_DEF_ERRO
                                End Select
                                txtDR2Atual.Text = nUDDelayRespostaP2.Value
                            Else
                                Select Case intIndexBaudRateP2
                                    Case Is >= 3
                                        nUDDelayRespostaP2.Minimum = 3
                                        nUDDelayRespostaP2.Value = (1 + intCurrentDRP2) * 3
                                    Case 2
                                        nUDDelayRespostaP2.Minimum = 6
                                        nUDDelayRespostaP2.Value = (2 + intCurrentDRP2) * 3
                                    Case 1
                                        nUDDelayRespostaP2.Minimum = 9
                                        nUDDelayRespostaP2.Value = (3 + intCurrentDRP2) * 3
                                    Case 0
                                        nUDDelayRespostaP2.Minimum = 15
                                        nUDDelayRespostaP2.Value = (5 + intCurrentDRP2) * 3
                                    Case Else
                                        GoTo PARM_DEF_ERRO
                                End Select
                                txtDR2Atual.Text = nUDDelayRespostaP2.Value
                                intPosicao = intPosicao + 2
                            End If
                            ' Leaving the loop here is the only way to reach the success path.
                            Exit Do

                        ElseIf Asc(Mid(bYTDadosRecebidos, 2, 1)) = &H83 Then
                            ' Exception reply: shows the code from the third byte and clears the
                            ' flag set during decoding.
                            MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(bYTDadosRecebidos, 3, 1))), MsgBoxStyle.Information)
                            lblInformacao1.Text = GetStrings(203 + gintLanguage)
                            Application.UseWaitCursor = False
                            fblnFlagDoNothing = False
                            Exit Function
                        End If


                    Else
                        'valor incompativel
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        lblInformacao1.Text = GetStrings(203 + gintLanguage)
                        Application.UseWaitCursor = False
                        fblnFlagDoNothing = False
                        Exit Function
                    End If
                Else
                    'CRC incompativel
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False
                    Exit Function

                End If
            End If

            ' Reached only when nothing was decoded. intCount is 1 on the only pass, so this
            ' always fails the read.
            If intCount > 0 Then
                MsgBox(GetStrings(99 + gintLanguage))
                lblInformacao1.Text = GetStrings(203 + gintLanguage)
                Application.UseWaitCursor = False
                fblnFlagDoNothing = False
                Exit Function
            End If
            intCount = intCount + 1
        Loop

        ' Success: shows the completed status text and returns True.
        lblInformacao1.Text = GetStrings(204 + gintLanguage)
        Application.UseWaitCursor = False
        Fun_BlnReadCommPrmWBT306 = True
        fblnFlagDoNothing = False
        Exit Function
' Both labels share one handler for runtime errors and decode errors. The return value stays False
' from the start.
funAtualizaPrmComDefault_Error:
PARM_DEF_ERRO:
        fblnFlagDoNothing = False
        MsgBox("Erro interno.", MsgBoxStyle.Critical)
        Application.UseWaitCursor = False

        Exit Function

    End Function

    ''' <summary>
    ''' Shows frmOnline and copies this device's current ID into its address fields before closing
    ''' this form and starting a new search.
    ''' </summary>
    Private Sub cmdFechar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click

        frmOnline.Show()

        ' For equipment type 2, status bit value 2 clear means normal mode, so the read ID is used
        ' with the specific-address option. When it is set, the device is in default mode and
        ' address 1 is chosen with the default option. Other equipment always uses the read ID.
        Dim shtNewEndereco As Integer = 0
        If txtAtualIDP1.Text.Length > 0 Then
            If gtypCmdLook.intTipoEquipamento = 2 Then
                If ((gtypCmdLook.intStatus And 2) = 0) Then
                    shtNewEndereco = CShort(txtAtualIDP1.Text)
                    frmOnline.optEspecificar.Checked = True
                Else
                    shtNewEndereco = 1
                    frmOnline.optPadrao.Checked = True
                End If
            Else
                shtNewEndereco = CShort(txtAtualIDP1.Text)
            End If

            ' With the single-address option on, the value is set directly. Otherwise the start
            ' and end range is widened to include the address before switching to single address.
            ' A value the spinners refuse is caught and reported.
            Try
                If frmOnline.optEndereco.Checked Then
                    frmOnline.nUpDownEndereco.Value = shtNewEndereco
                Else
                    If shtNewEndereco < frmOnline.nUpDownStartID.Value Then
                        frmOnline.nUpDownStartID.Value = shtNewEndereco
                    End If

                    If shtNewEndereco > frmOnline.nUpDownEndID.Value Then
                        frmOnline.nUpDownEndID.Value = shtNewEndereco
                    End If

                    frmOnline.optEndereco.Checked = True
                    frmOnline.nUpDownEndereco.Value = shtNewEndereco
                End If
            Catch ex As Exception
                MsgBox("Ocorreu erro interno", MsgBoxStyle.Critical)
            End Try
            ' For serial links, selects frmOnline's parity and baud combos from the global
            ' settings through the MDB index lookups.
            If gbytTipoConexao < 2 Then
                frmOnline.cmbParity.SelectedIndex = MDB_FunIntParidade(gstrParidade)
                frmOnline.cmbBaudRate.SelectedIndex = MDB_FunIntBaudRate(CInt(gstrBaudRate))
            End If
        End If


        ' After closing, the search is run on frmOnline. It is hidden before ShowDialog because a
        ' form that is already visible cannot be shown modally.
        Me.Close()
        frmOnline.cmdProcurar_Click(frmOnline.cmdProcurar, New System.EventArgs())
        frmOnline.Hide()
        frmOnline.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends the new port parameters through the routine that matches the device, then, for listed
    ''' device IDs, reads back the port status.
    ''' </summary>
    Private Sub cmdEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar.Click
        Dim blnChangeOk As Boolean

        ' Returns at once when called with Nothing arguments.
        If sender Is Nothing OrElse e Is Nothing Then
            Return
        End If

        Dim intByteEndereco As Integer
        ' Status bit value 2 clear (normal mode) takes the address from the ID text through CByte,
        ' range 0-255. Set (default mode) takes it from the first scan entry.
        If ((gtypCmdLook.intStatus And 2) = 0) Then
            intByteEndereco = CByte(txtAtualIDP1.Text)
        Else
            intByteEndereco = CInt(gArrayScan(0))
        End If

        Dim strEquipamento As String
        Dim intIDEquip As Integer
        Dim shtVersao As Short
        Dim arrayProductId As String()
        Dim strAuxiliar As String

        'Definição e leitura das variáveis
        strAuxiliar = gArrayScan(1)

        ' The product string in gArrayScan(1) is split on "/". The second character of its last
        ' part is the version digit, and its first part is the equipment name. For "X/V2", "V2"
        ' gives version 2.
        arrayProductId = strAuxiliar.Split(New Char() {"/"c})

        strAuxiliar = arrayProductId(arrayProductId.GetUpperBound(0))
        strAuxiliar = strAuxiliar.Substring(1, 1)
        shtVersao = CShort(strAuxiliar)

        strEquipamento = arrayProductId(0)
        ' The name and version map to the numeric device ID used for all the dispatching below.
        intIDEquip = MDB_FunIntGetIDDevice(strEquipamento, shtVersao)

        blnChangeOk = False
        ' IDs 2 and 26, 19 and 34, and 36-39, 41 and 42 each have their own change routine; every
        ' other ID uses the generic one.
        If (intIDEquip = 2) Or (intIDEquip = 26) Then
            'PHOEBUS IP e WiHART
            blnChangeOk = Fun_Bln_ChangeCommPrm_WUC711(intByteEndereco, intIDEquip)
        ElseIf (intIDEquip = 19) Or (intIDEquip = 34) Then
            'WBT106
            blnChangeOk = Fun_Bln_ChangeCommPrm_WBT306(intByteEndereco, intIDEquip)
        ElseIf (intIDEquip = 36) Or (intIDEquip = 37) Or (intIDEquip = 38) Or (intIDEquip = 39) Or (intIDEquip = 41) Or (intIDEquip = 42) Then
            'WMT305
            blnChangeOk = Fun_Bln_ChangeCommPrm_WMT305(intByteEndereco, intIDEquip)
        Else
            blnChangeOk = Fun_Bln_ChangeCommPrm(intByteEndereco, intIDEquip)
        End If

        ' Only a successful change clears gblnAjustePadrao. On failure it keeps its previous
        ' value.
        If Not blnChangeOk Then
            MsgBox("Problemas na troca de parametros de porta de comunicação.", MsgBoxStyle.Critical)
        Else
            gblnAjustePadrao = False
        End If

        ' For these IDs, waits 200 ms after the change before sending Report ID to the address in
        ' the ID text, then refreshes the status fields from gtypCmdLook.intStatus.
        If (intIDEquip = 2) Or (intIDEquip = 19) Or (intIDEquip = 34) Or (intIDEquip = 22) Or (intIDEquip = 40) Or (intIDEquip = 24) Or (intIDEquip = 25) Or (intIDEquip = 26) Or (intIDEquip = 27) Or (intIDEquip = 30) Or (intIDEquip = 31) Or (intIDEquip = 36) Or (intIDEquip = 37) Or (intIDEquip = 38) Or (intIDEquip = 39) Or (intIDEquip = 41) Or (intIDEquip = 42) Then

            System.Threading.Thread.Sleep(200)
            '**** Verifica com comando Report ID ****
            Dim blnRes As Boolean
            Dim bytEnderPadr As Byte
            Dim intCommResultId As Integer = 0

            bytEnderPadr = CByte(txtAtualIDP1.Text())

            blnRes = FunBlnSendCmd11ReportId(bytEnderPadr, intCommResultId)

            If blnRes Then
                ' Status bits: bit 0 gives connected port 1 or 2, bit value 2 gives Normal or
                ' Default and shows the default group, bit value 4 gives last written port. Status
                ' 6 gives port 1, Default, last write 2.
                txtPortaConec.Text = (gtypCmdLook.intStatus And 1) + 1
                If (gtypCmdLook.intStatus And 2) = 0 Then
                    txtStatusPorta.Text = "Normal"
                    gbPrmDefault.Visible = False
                Else
                    txtStatusPorta.Text = "Default"
                    gbPrmDefault.Visible = True
                End If
                txtUltimaEscrita.Text = ((gtypCmdLook.intStatus And 4) \ 4) + 1
            Else
                MsgBox("Erro ao processar comando Report ID", MsgBoxStyle.Critical)
            End If

        End If
    End Sub

End Class
