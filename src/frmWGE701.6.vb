' Builds a binary "ChangeALL" configuration command from this form's fields and the selected
' node's stored data, and broadcasts it over UDP from a timer. The node's ID and firmware version
' in typDataCurrent(0, gintIndexNode) decide how many serial channels are packed and which field
' layout is sent. Key filters and Validated handlers guard the address and serial fields while
' they are edited. The upload button checks the offline state and an open configuration, then
' hands off to one of two upload routines chosen by node ID. The routine for ID 26 sets global
' connection state, runs the upload, and then either takes the main window online or restores the
' saved configuration table and resets the window to offline.
Option Compare Text

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmWGE701
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick rebuilds the whole command, so every form field is read again and turned into raw
    ''' characters, one character per byte. The bytes are joined in a fixed order for the node's ID
    ''' and firmware, and the string is then sent once. An exception anywhere before SendData means
    ''' nothing is sent on that tick.
    ''' </summary>
    Private Sub tmrCmdChangePrm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCmdChangePrm.Tick

        Try

            Dim strIPAdd, strGW, strMac, strMask, strSerial, strfabrica, strMacAntigo As String
            strIPAdd = "" : strGW = "" : strMac = "" : strMask = "" : strSerial = "" : strfabrica = "" : strMacAntigo = ""
            strIPAdd = Chr(CInt(Split(txtIPAddress.Text, ".")(0))) & Chr(CInt(Split(txtIPAddress.Text, ".")(1))) & Chr(CInt(Split(txtIPAddress.Text, ".")(2))) & Chr(CInt(Split(txtIPAddress.Text, ".")(3)))

            If typDataCurrent(0, gintIndexNode).ID = 26 Then
                ' strGW is filled only for ID 26, and only the ID 26 layouts below use it.
                strGW = Chr(CInt(Split(txtGateway.Text, ".")(0))) & Chr(CInt(Split(txtGateway.Text, ".")(1))) & Chr(CInt(Split(txtGateway.Text, ".")(2))) & Chr(CInt(Split(txtGateway.Text, ".")(3)))
            End If

            ' MAC parts are separated by dots, not colons, and each part is read as hex through
            ' the "&H" prefix, e.g. "00.1A.2B.3C.4D.5E" gives the six bytes 0x00, 0x1A, 0x2B,
            ' 0x3C, 0x4D, 0x5E.
            strMac = Chr(CInt("&H" & Split(Me.txtMacAddress.Text, ".")(0))) &
                     Chr(CInt("&H" & Split(Me.txtMacAddress.Text, ".")(1))) &
                     Chr(CInt("&H" & Split(Me.txtMacAddress.Text, ".")(2))) &
                     Chr(CInt("&H" & Split(Me.txtMacAddress.Text, ".")(3))) &
                     Chr(CInt("&H" & Split(Me.txtMacAddress.Text, ".")(4))) &
                     Chr(CInt("&H" & Split(Me.txtMacAddress.Text, ".")(5)))

            strMask = Chr(CInt(Split(txtMask.Text, ".")(0))) & Chr(CInt(Split(txtMask.Text, ".")(1))) & Chr(CInt(Split(txtMask.Text, ".")(2))) & Chr(CInt(Split(txtMask.Text, ".")(3)))

            ' The serial number goes out as two bytes, high byte first. For example, 1000 gives
            ' 1000 \ 256 = 3 and 1000 Mod 256 = 232, so the bytes are Chr(3) & Chr(232).
            strSerial = Chr(CInt(CDbl(txtSerialShow.Text) \ 256)) & Chr(CInt(CDbl(txtSerialShow.Text) Mod 256))

            strfabrica = ""
            ' The firmware bytes come from the node's stored data, not from the form, so the user
            ' cannot change them.
            strfabrica = Chr(CInt(typDataCurrent(0, gintIndexNode).FirmV.Major)) & Chr(CInt(typDataCurrent(0, gintIndexNode).FirmV.Minor)) & Chr(CInt(typDataCurrent(0, gintIndexNode).FirmV.Revision))
            ' The node's stored MAC is parsed in the same dotted-hex form as the new one and goes
            ' right after the prefix, so each command carries both the current MAC and the new
            ' MAC.
            strMacAntigo = Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(0))) &
                        Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(1))) &
                        Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(2))) &
                        Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(3))) &
                        Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(4))) &
                        Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(5)))

            Dim ArraycmbBR(), ArraycmbParidade(), ArrayTimeOut(), ArrayEndInit(), ArrayEndFinal(), ArrayFlagByPass(), nArrayOffsetCmd(), arrayKeepAlive(), strcmpar As String
            Dim intCountChn As Integer
            ' These five IDs pack one channel, since the upper bound is 0 and each array has one
            ' element. Every other ID packs four channels, indices 0 to 3.
            If typDataCurrent(0, gintIndexNode).ID = 16 Or typDataCurrent(0, gintIndexNode).ID = 21 Or typDataCurrent(0, gintIndexNode).ID = 26 Or typDataCurrent(0, gintIndexNode).ID = 32 Or typDataCurrent(0, gintIndexNode).ID = 35 Then
                intCountChn = 0
            Else
                intCountChn = 3
            End If
            ReDim ArraycmbBR(intCountChn), ArraycmbParidade(intCountChn), ArrayTimeOut(intCountChn), ArrayEndInit(intCountChn), ArrayEndFinal(intCountChn), ArrayFlagByPass(intCountChn), nArrayOffsetCmd(intCountChn), arrayKeepAlive(intCountChn)

            ' nValorSwitch collects the bypass selections as a bit mask, channel i adding
            ' SelectedIndex * 2^i. For example, four channels set to 1, 0, 1, 1 give 1 + 0 + 4 + 8
            ' = 13. nValorKeepAlive stays 0 unless the ID 21 check below sets it.
            Dim nValorSwitch As Integer = 0
            Dim nValorKeepAlive As Integer = 0

            For intCount As Integer = 0 To intCountChn
                ' Baud rate and parity are sent as the combo box's list index, so the order of the
                ' list items sets the byte values.
                ArraycmbBR(intCount) = Chr(fcmbBR(intCount).SelectedIndex)
                ArraycmbParidade(intCount) = Chr(fcmbParidade(intCount).SelectedIndex)
                ' The timeout is packed as two bytes, high byte first, the same way as the serial
                ' number.
                ArrayTimeOut(intCount) = Chr(CInt(CDbl(ftxtTimeOut(intCount).Text) \ 256)) & Chr(CInt(CDbl(ftxtTimeOut(intCount).Text) Mod 256))
                ' Start and end addresses exist only in the four-channel layouts. In the
                ' single-channel case these array elements stay Nothing.
                If intCountChn > 0 Then
                    ArrayEndInit(intCount) = Chr(fnUDEndInit(intCount).Value)
                    ArrayEndFinal(intCount) = Chr(fnUDEndFinal(intCount).Value)
                End If

                ' The three bit-mask conditions exclude one another: this one leaves out IDs 21
                ' and 35, which have their own blocks below. Each channel therefore adds its bit
                ' to nValorSwitch at most once.
                If (typDataCurrent(0, gintIndexNode).ID <> 21 And typDataCurrent(0, gintIndexNode).ID <> 35 And typDataCurrent(0, gintIndexNode).FirmV.Minor >= 2) Or typDataCurrent(0, gintIndexNode).ID = 33 Then
                    nValorSwitch = nValorSwitch + CInt(fcmbFlagByPass(intCount).SelectedIndex * 2 ^ intCount)
                End If

                If typDataCurrent(0, gintIndexNode).ID = 35 Then
                    ' ID 35 also packs a two-byte command offset per channel, high byte first.
                    nArrayOffsetCmd(intCount) = Chr(CInt(CDbl(fnUDOffsetCmd(intCount).Text) \ 256)) & Chr(CInt(CDbl(fnUDOffsetCmd(intCount).Text) Mod 256))
                    nValorSwitch = nValorSwitch + CInt(fcmbFlagByPass(intCount).SelectedIndex * 2 ^ intCount)
                End If

                ' Only ID 21 with firmware 1.0.25 or newer sends the bypass byte and
                ' keep-alive in the single-channel layout below.
                If typDataCurrent(0, gintIndexNode).ID = 21 And (typDataCurrent(0, gintIndexNode).FirmV.Major > 1 Or (typDataCurrent(0, gintIndexNode).FirmV.Major = 1 And (typDataCurrent(0, gintIndexNode).FirmV.Minor > 0 Or typDataCurrent(0, gintIndexNode).FirmV.Revision >= 25))) Then
                    nValorSwitch = nValorSwitch + CInt(fcmbFlagByPass(intCount).SelectedIndex * 2 ^ intCount)
                    nValorKeepAlive = CInt(nUD_KeepAlive.Value)
                End If

            Next

            strcmpar = ""

            ' This branch covers every layout that carries a bypass byte, except the ID 21 layout
            ' in the Else branch. With at most four channels the mask is at most 15, so it fits in
            ' one character.
            If (typDataCurrent(0, gintIndexNode).ID <> 21 And typDataCurrent(0, gintIndexNode).FirmV.Minor >= 2) Or typDataCurrent(0, gintIndexNode).ID = 33 Or typDataCurrent(0, gintIndexNode).ID = 35 Then 'stxAtualizaDescarga
                ArrayFlagByPass(0) = Chr(nValorSwitch)
                If intCountChn = 0 Then
                    If typDataCurrent(0, gintIndexNode).ID = 35 Then
                        ' The ID 35 layout ends with the two offset bytes after the bypass byte.
                        strcmpar = " ChangeALL" & strMacAntigo & strIPAdd & strMac & strMask & ArraycmbBR(intCountChn) & ArrayTimeOut(intCountChn) &
                        ArraycmbParidade(intCountChn) & strSerial & strfabrica & ArrayFlagByPass(0) & nArrayOffsetCmd(0)
                    Else
                        If typDataCurrent(0, gintIndexNode).ID <> 26 Then
                            ' Single-channel layout for IDs other than 26 and 35: the channel
                            ' fields, then serial, firmware and bypass byte.
                            strcmpar = " ChangeALL" & strMacAntigo & strIPAdd & strMac & strMask & ArraycmbBR(intCountChn) & ArrayTimeOut(intCountChn) &
                                    ArraycmbParidade(intCountChn) & strSerial & strfabrica & ArrayFlagByPass(0)
                        Else
                            'rev 2.3
                            If typDataCurrent(0, gintIndexNode).ID = 26 And (typDataCurrent(0, gintIndexNode).FirmV.Major > 2 Or (typDataCurrent(0, gintIndexNode).FirmV.Major = 2 And typDataCurrent(0, gintIndexNode).FirmV.Minor >= 3)) Then
                                ' Only ID 26 with firmware 2.3 or newer uses the "2ChangeALL"
                                ' prefix. This layout has no serial-channel fields and puts the
                                ' gateway before the serial number and firmware bytes.
                                strcmpar = "2ChangeALL" & strMacAntigo & strIPAdd & strMac & strMask & strGW & strSerial & strfabrica
                            Else
                                ' ID 26 firmware older than 2.3 uses the common single-channel
                                ' layout and appends the gateway after the bypass byte.
                                strcmpar = " ChangeALL" & strMacAntigo & strIPAdd & strMac & strMask & ArraycmbBR(intCountChn) & ArrayTimeOut(intCountChn) &
                                ArraycmbParidade(intCountChn) & strSerial & strfabrica & ArrayFlagByPass(0) & strGW
                            End If

                        End If

                    End If
                ElseIf typDataCurrent(0, gintIndexNode).ID = 20 Then
                    ' ID 20 layout: channel 0 fields, serial and firmware, then channels 1 to 3.
                    ' Channel 3 has no end-address byte, and the bypass byte comes last.
                    strcmpar = " ChangeALL" & strMacAntigo & strIPAdd & strMac & strMask & ArraycmbBR(0) & ArrayTimeOut(0) &
                    ArraycmbParidade(0) & strSerial & strfabrica & ArrayEndInit(0) & ArrayEndFinal(0) & ArraycmbBR(1) & ArrayTimeOut(1) &
                    ArraycmbParidade(1) & ArrayEndInit(1) & ArrayEndFinal(1) & ArraycmbBR(2) & ArrayTimeOut(2) &
                    ArraycmbParidade(2) & ArrayEndInit(2) & ArrayEndFinal(2) & ArraycmbBR(3) & ArrayTimeOut(3) &
                    ArraycmbParidade(3) & ArrayEndInit(3) & ArrayFlagByPass(0)
                ElseIf typDataCurrent(0, gintIndexNode).ID = 33 Then
                    ' ID 33 uses the ID 20 order but sends channel 3's end-address byte after the
                    ' bypass byte.
                    strcmpar = " ChangeALL" & strMacAntigo & strIPAdd & strMac & strMask & ArraycmbBR(0) & ArrayTimeOut(0) &
                    ArraycmbParidade(0) & strSerial & strfabrica & ArrayEndInit(0) & ArrayEndFinal(0) & ArraycmbBR(1) & ArrayTimeOut(1) &
                    ArraycmbParidade(1) & ArrayEndInit(1) & ArrayEndFinal(1) & ArraycmbBR(2) & ArrayTimeOut(2) &
                    ArraycmbParidade(2) & ArrayEndInit(2) & ArrayEndFinal(2) & ArraycmbBR(3) & ArrayTimeOut(3) &
                    ArraycmbParidade(3) & ArrayEndInit(3) & ArrayFlagByPass(0) & ArrayEndFinal(3)
                End If
            Else
                ' Else branch, for layouts without the bypass byte apart from the newer ID 21
                ' layout.
                If intCountChn = 0 Then
                    ArrayFlagByPass(0) = Chr(nValorSwitch)
                    arrayKeepAlive(0) = Chr(nValorKeepAlive)

                    ' The keep-alive spinner value is sent as one byte after the bypass byte.
                    If typDataCurrent(0, gintIndexNode).ID = 21 And (typDataCurrent(0, gintIndexNode).FirmV.Major > 1 Or (typDataCurrent(0, gintIndexNode).FirmV.Major = 1 And (typDataCurrent(0, gintIndexNode).FirmV.Minor > 0 Or typDataCurrent(0, gintIndexNode).FirmV.Revision >= 25))) Then
                        strcmpar = " ChangeALL" & strMacAntigo & strIPAdd & strMac & strMask & ArraycmbBR(intCountChn) & ArrayTimeOut(intCountChn) &
                                ArraycmbParidade(intCountChn) & strSerial & strfabrica & ArrayFlagByPass(0) & arrayKeepAlive(0)
                    Else
                        ' The older single-channel layout ends right after the firmware bytes.
                        strcmpar = " ChangeALL" & strMacAntigo & strIPAdd & strMac & strMask & ArraycmbBR(intCountChn) & ArrayTimeOut(intCountChn) &
                                ArraycmbParidade(intCountChn) & strSerial & strfabrica
                    End If
                Else
                    ' The four-channel layout without a bypass byte; here channel 3 keeps its
                    ' end-address byte.
                    strcmpar = " ChangeALL" & strMacAntigo & strIPAdd & strMac & strMask & ArraycmbBR(0) & ArrayTimeOut(0) &
                    ArraycmbParidade(0) & strSerial & strfabrica & ArrayEndInit(0) & ArrayEndFinal(0) & ArraycmbBR(1) & ArrayTimeOut(1) &
                    ArraycmbParidade(1) & ArrayEndInit(1) & ArrayEndFinal(1) & ArraycmbBR(2) & ArrayTimeOut(2) &
                    ArraycmbParidade(2) & ArrayEndInit(2) & ArrayEndFinal(2) & ArraycmbBR(3) & ArrayTimeOut(3) &
                    ArraycmbParidade(3) & ArrayEndInit(3) & ArrayEndFinal(3)
                End If
            End If

            ' The socket is closed and set up again on every tick, so a DiscoveryPort lowered by
            ' the Catch block is used on the next bind. Local and remote ports differ: the socket
            ' binds DiscoveryPort on the interface gstrIP_InterfaceSel and sends to ResponsePort.
            SckUDP.Close()
            SckUDP.Protocol = MSWinsockLib.ProtocolConstants.sckUDPProtocol
            SckUDP.RemoteHost = "255.255.255.255"      'Endereço de Broadcast para Configuração
            SckUDP.LocalPort = DiscoveryPort
            SckUDP.RemotePort = ResponsePort
            ' A failed bind throws before SendData, so nothing goes out on that tick.
            SckUDP.Bind(DiscoveryPort, gstrIP_InterfaceSel)
            SckUDP.SendData(strcmpar)


        Catch ex As Exception
            ' 10048 is the Winsock "address in use" error and 10049 "address not available". The
            ' next run of this handler then binds one local port lower. Any other failure,
            ' including a field that does not parse, ends the handler without sending and without
            ' a message.
            If Err.Number = 10048 Or Err.Number = 10049 Then
                DiscoveryPort = DiscoveryPort - 1
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Wired only to cmbBR_C1, not to the other channels' baud-rate boxes.
    ''' </summary>
    Private Sub cmbBR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbBR_C1.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbBR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBR_C1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Wired only to cmbParidade_C1.
    ''' </summary>
    Private Sub cmbParidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbParidade_C1.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbParidade_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbParidade_C1.SelectedIndexChanged

    End Sub

    Private Sub txtMacAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMacAddress.TextChanged

    End Sub

    Private Sub txtIPAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtMask_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Only digits (ASCII 48 to 57) and backspace (8) get through. Any other key is set to Chr(0)
    ''' and marked Handled, which keeps typed input parseable by CDbl in the tick handler.
    ''' </summary>
    Private Sub txtSerialShow_KeyPress(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialShow.KeyPress

        Dim KeyAscii As Short = Asc(EventArgs.KeyChar)
        ' And binds tighter than Or, so this reads (KeyAscii > 47 And KeyAscii < 58) Or KeyAscii =
        ' 8.
        If Not (KeyAscii > 47 And KeyAscii < 58 Or KeyAscii = 8) Then
            KeyAscii = 0
        End If
        EventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            EventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' The check is skipped while fblnDataArrivalState is True. Fun_ValidarTodosDados checks all
    ''' the fields, but the message names only the field just left. Validated runs after focus has
    ''' moved, so the message does not keep the user in the field.
    ''' </summary>
    Private Sub txtIPAddress_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIPAddress.Validated
        If Not (fblnDataArrivalState) Then
            If Not (Fun_ValidarTodosDados()) Then
                MsgBox("Wrong data! It is not possible to continue: IP Address", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    Private Sub txtMask_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMask.Validated
        If Not (fblnDataArrivalState) Then
            If Not (Fun_ValidarTodosDados()) Then
                MsgBox("Wrong data! It is not possible to continue: Mask", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    Private Sub txtMacAddress_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMacAddress.Validated
        If Not (fblnDataArrivalState) Then
            If Not (Fun_ValidarTodosDados()) Then
                MsgBox("Wrong data! It is not possible to continue: Mac Address", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    Private Sub cmdUploadConfig_Click(sender As System.Object, e As System.EventArgs) Handles cmdUploadConfig.Click

        ' Bit 0 of gintOnLineStatus marks the online state, which Sub_UploadWUC712FromLMEInterface
        ' sets after a successful upload. While it is set, no upload starts.
        If (gintOnLineStatus And 1) Then
            MsgBox("É necessário estar em modo OFFLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The field text is copied into the globals before frmOnline is closed.
        gstrIPAddress = txtIPAddress.Text
        gstrMask = txtMask.Text
        gstrMac = txtMacAddress.Text
        gstrGateway = txtGateway.Text

        frmOnline.Close()

        'chama o upload

        Dim blnIsConfig As Boolean = False
        ' If blnIsConfig comes back True, the wait cursor is cleared and no upload runs.
        Sub_VerificarSeConfigAberta(blnIsConfig)
        If blnIsConfig Then
            Application.UseWaitCursor = False
            Exit Sub
        End If

        ' ID 26 takes its own upload routine; every other ID goes through
        ' Sub_UploadWED701FromWGE701.
        If typDataCurrent(0, gintIndexNode).ID = 26 Then
            Sub_UploadWUC712FromLMEInterface()
        Else
            Sub_UploadWED701FromWGE701()
        End If


    End Sub

    ''' <summary>
    ''' Sets up the global command and connection state from the selected node, hides this form and
    ''' shows the main window, then runs MCO_FunBoolUpload. Its result decides between going online
    ''' and rolling back to the saved configuration.
    ''' </summary>
    Private Sub Sub_UploadWUC712FromLMEInterface()

        Dim strTipoEquip As String = "WUC712"
        gtypCmdLook.intID = 1
        gtypCmdLook.strTipoEquipamento = strTipoEquip
        gtypCmdLook.strWirebus = "Wirebus"
        ' The version is rebuilt as text, e.g. Major 2, Minor 3, Revision 0 gives "2.3.0".
        gtypCmdLook.strFirmwareVersion = CStr(CInt(typDataCurrent(0, gintIndexNode).FirmV.Major)) & "." & CStr(CInt(typDataCurrent(0, gintIndexNode).FirmV.Minor)) & "." & CStr(CInt(typDataCurrent(0, gintIndexNode).FirmV.Revision))
        gtypCmdLook.intSerialNumber = typDataCurrent(0, gintIndexNode).serial
        gtypCmdLook.intTipoEquipamento = typDataCurrent(0, gintIndexNode).ID
        frmMain.sbarLbl_Rx.Visible = True
        frmMain.sbarLbl_Tx.Visible = True
        ' The connection target is the node's stored IP with a fixed port of 502.
        gstrENIP = typDataCurrent(0, gintIndexNode).IP
        gintENPort = 502
        gbytTipoConexao = 2
        Sub_IniciaNovaConfiguracaoWUC712()

        Dim intIDEquip As Integer = 0
        Dim strNomeEquip As String = ""
        ' strNomeEquip sets the window title and the table names used in the rollback branch.
        Sub_GetIDandNomeEqui(intIDEquip, strNomeEquip)
        gstrEquip = strNomeEquip
        frmMain.Text = "Garravel [" & gstrEquip & "]"
        gblnUploading = True
        Me.Visible = False
        ' DoEvents after each visibility change lets the forms repaint before the upload blocks
        ' the UI thread.
        Application.DoEvents()
        frmMain.Visible = True
        Application.DoEvents()

        ' A False result from MCO_FunBoolUpload takes the success path. The configuration is
        ' marked as opened but not saved, and the main window goes online.
        If Not MCO_FunBoolUpload() Then
            gblnUpload = True
            Application.DoEvents()
            gobjFileStatus.FileOpened = True
            gobjFileStatus.FileSaved = False
            gobjFileStatus.Modified = False
            frmMain.Sub_IndicarMudanca(True)
            frmMain.Sub_GoOnline()
            ' Or sets bit 0 and keeps the other bits of gintOnLineStatus.
            gintOnLineStatus = gintOnLineStatus Or 1
            frmWUC712Explorer.Show()
            frmMain.sub_AjustaMenuToolBar(frmMain.mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' gblnUpload is True only while this block runs.
            gblnUpload = False
        Else
            gblnUploading = False
            Try
                ' The rollback deletes the uploaded _Config table, copies _Config_Atual back into
                ' it within Trab.mdb, then deletes _Config_Atual. If the copy throws, the last
                ' delete is skipped, and the empty Catch lets the UI reset continue.
                MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração inicial como referência.", MsgBoxStyle.Information)
                ModSub_DeletaTabela(gdbTrab, strNomeEquip & "_Config")
                ModSub_CopiaTabela(strNomeEquip & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEquip & "_Config")
                ModSub_DeletaTabela(gdbTrab, strNomeEquip & "_Config_Atual")
            Catch ex As Exception
            End Try
            Me.Visible = True
            Application.DoEvents()
            ' Unlike the Or above, this clears every bit of gintOnLineStatus, not only bit 0.
            gintOnLineStatus = 0
            frmMain.sbarLbl_Rx.Visible = False
            frmMain.sbarLbl_Tx.Visible = False
            frmMain.stBarLblOnOff.Text = "Offline"
            frmMain.stBarLblStatusIDEquip.Text = ""
            frmMain.Sub_EnableMenusStart(False)
            frmMain.Sub_IndicarMudanca(False)
            frmMain.Text = "Garravel"
            frmMain.stBarTitle.Text = Nothing
            frmMain.stBarLblEquip.Text = Nothing
            frmMain.stBarLblOnOff.Text = Nothing
            gobjFileStatus.FileOpened = False
            frmMain.sub_AjustaMenuToolBar(frmMain.mnuFileSaveAs, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' MdiChildren returns an array taken before the loop, so closing children does not
            ' change what the loop walks. This form itself stays open.
            Dim frmFilhos() As Form = frmMain.MdiChildren
            Dim intIndice As Integer = 0
            gobjFileStatus.FilePath = ""
            gstrucPropTela = Nothing
            If frmMain.mnuHistoryFilePath1.Visible Then
                intIndice = 0
            End If
            For intIndice = 0 To frmFilhos.Length - 1
                If frmFilhos(intIndice) IsNot Me Then frmFilhos(intIndice).Close()
            Next
            For Each frmAberto As Form In My.Application.OpenForms
                If frmAberto.Name = "frmReportViewer" Then
                End If
            Next
        End If
        ' Reached on both the success and the rollback path, so the wait cursor is always cleared.
        Application.UseWaitCursor = False

    End Sub

End Class
