' Shows a device's alarm and relay states as LEDs and lets the user start or stop reading and
' reset relay 1. funblnUpdateStatusALarm takes the stored MSA1, MSA2 and SR01 values from the
' equipment's "_Modbus" table through funbln_GetStatusAlarm and passes them to AtualizaLeds, which
' turns each bit into one bulb. Sub_ReadAlarmesWUI211 instead reads those three registers from the
' device with a Modbus function 3 request that starts at MSA1's offset. It pauses tmrWUI211Alarme
' during the exchange and starts it again only if reading has not been stopped. cmdResetRele1
' queues a write command in the shared gAsyncCmmdSend array, and cmdRead_Click keeps the reading
' state in fblnStop and in bit 32 of gintOnLineStatus.
Option Compare Text

Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns three bit masks into LED states. Bits 0–9 of MSA1 drive sArrayLedAlarme1(1..10) and
    ''' bits 0–9 of MSA2 drive sArrayLedAlarme2(1..10), both in order. Bits 10–15 drive indexes
    ''' 11–16 only for equipment IDs 2 and 5, and SR01 bits 0 and 1 drive the two relay widgets.
    ''' Example: MSA1 = 5 (binary 101) turns on sBulb and sBulb2 and turns off sBulb1 and sBulb3 to
    ''' sBulb9.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintVlrMSA2 As Integer, ByVal pintSR01 As Integer)

        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        ' The equipment ID is needed here only to decide whether the second block of six LEDs per
        ' row is updated.
        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        Dim sBulb As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb3 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb4 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb5 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb6 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb7 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb8 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb9 As GraphicsServer.GSNet.Widgets.Bulb

        'ATENÇÂO EXISTEM DOAS FORMAS DE SETAR COR DO LED PRIMEIRO PEGA-SE UM GCARRAY - UM ARRAY DE BULB
        'DEPOIS SETA-SE FALSO O BULBS ON OU SEJA DESLIGA TODOS OS BULBS E DEPOIS A PROPRIE
        'DADE ISACTIVE = TRUE OU FALSE.  SETANDO COMO TRUE A COR ESCOLHIDA NO WNDESIGNER É
        'APRESENTADAS CASO CONTRARIO APARECE A COR OFF.

        'Pega-se o array de bulbs para fazer a unica referencia do mesmo, aqui ha 10 leds nesta classe
        sBulb = CType(CType(sArrayLedAlarme1(1).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        ' Each widget's first device must be a StopLight, and its first bulb is the LED. CType
        ' raises an InvalidCastException if it is not, and this method does not catch it, so the
        ' error goes back to the caller.
        sBulb1 = CType(CType(sArrayLedAlarme1(2).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb2 = CType(CType(sArrayLedAlarme1(3).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb3 = CType(CType(sArrayLedAlarme1(4).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb4 = CType(CType(sArrayLedAlarme1(5).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb5 = CType(CType(sArrayLedAlarme1(6).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb6 = CType(CType(sArrayLedAlarme1(7).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb7 = CType(CType(sArrayLedAlarme1(8).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb8 = CType(CType(sArrayLedAlarme1(9).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb9 = CType(CType(sArrayLedAlarme1(10).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        ' Every LED in the block is written on each call, on as well as off, so an alarm bit that
        ' has cleared since the last update turns its LED off instead of leaving it lit.
        If (pintVlrMSA1 And 1) = 1 Then sBulb.IsActive = True Else sBulb.IsActive = False
        If (pintVlrMSA1 And 2) = 2 Then sBulb1.IsActive = True Else sBulb1.IsActive = False
        If (pintVlrMSA1 And 4) = 4 Then sBulb2.IsActive = True Else sBulb2.IsActive = False
        If (pintVlrMSA1 And 8) = 8 Then sBulb3.IsActive = True Else sBulb3.IsActive = False
        If (pintVlrMSA1 And 16) = 16 Then sBulb4.IsActive = True Else sBulb4.IsActive = False
        If (pintVlrMSA1 And 32) = 32 Then sBulb5.IsActive = True Else sBulb5.IsActive = False
        If (pintVlrMSA1 And 64) = 64 Then sBulb6.IsActive = True Else sBulb6.IsActive = False
        If (pintVlrMSA1 And 128) = 128 Then sBulb7.IsActive = True Else sBulb7.IsActive = False
        If (pintVlrMSA1 And 256) = 256 Then sBulb8.IsActive = True Else sBulb8.IsActive = False
        If (pintVlrMSA1 And 512) = 512 Then sBulb9.IsActive = True Else sBulb9.IsActive = False

        Dim sBulb10 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb11 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb12 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb13 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb14 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb15 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb16 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb17 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb18 As GraphicsServer.GSNet.Widgets.Bulb
        Dim sBulb31 As GraphicsServer.GSNet.Widgets.Bulb

        'Pega-se o array de bulbs para fazer a unica referencia do mesmo, aqui ha 10 leds nesta classe
        sBulb10 = CType(CType(sArrayLedAlarme2(1).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        ' The second row repeats the same pattern for MSA2 on sArrayLedAlarme2, again using
        ' indexes 1 to 10 for bits 0 to 9.
        sBulb11 = CType(CType(sArrayLedAlarme2(2).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb12 = CType(CType(sArrayLedAlarme2(3).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb13 = CType(CType(sArrayLedAlarme2(4).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb14 = CType(CType(sArrayLedAlarme2(5).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb15 = CType(CType(sArrayLedAlarme2(6).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb16 = CType(CType(sArrayLedAlarme2(7).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb17 = CType(CType(sArrayLedAlarme2(8).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb18 = CType(CType(sArrayLedAlarme2(9).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb31 = CType(CType(sArrayLedAlarme2(10).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        If (pintVlrMSA2 And 1) = 1 Then sBulb10.IsActive = True Else sBulb10.IsActive = False
        If (pintVlrMSA2 And 2) = 2 Then sBulb11.IsActive = True Else sBulb11.IsActive = False
        If (pintVlrMSA2 And 4) = 4 Then sBulb12.IsActive = True Else sBulb12.IsActive = False
        If (pintVlrMSA2 And 8) = 8 Then sBulb13.IsActive = True Else sBulb13.IsActive = False
        If (pintVlrMSA2 And 16) = 16 Then sBulb14.IsActive = True Else sBulb14.IsActive = False
        If (pintVlrMSA2 And 32) = 32 Then sBulb15.IsActive = True Else sBulb15.IsActive = False
        If (pintVlrMSA2 And 64) = 64 Then sBulb16.IsActive = True Else sBulb16.IsActive = False
        If (pintVlrMSA2 And 128) = 128 Then sBulb17.IsActive = True Else sBulb17.IsActive = False
        If (pintVlrMSA2 And 256) = 256 Then sBulb18.IsActive = True Else sBulb18.IsActive = False
        If (pintVlrMSA2 And 512) = 512 Then sBulb31.IsActive = True Else sBulb31.IsActive = False

        ' For any other equipment ID, the widgets at indexes 11–16 are not touched at all and keep
        ' whatever state they already had.
        If intIDEqui = 2 Or intIDEqui = 5 Then
            Dim sBulb19 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb20 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb21 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb22 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb23 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb24 As GraphicsServer.GSNet.Widgets.Bulb

            'Pega-se o array de bulbs para fazer a unica referencia do mesmo, aqui ha 10 leds nesta classe
            sBulb19 = CType(CType(sArrayLedAlarme1(11).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb20 = CType(CType(sArrayLedAlarme1(12).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb21 = CType(CType(sArrayLedAlarme1(13).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb22 = CType(CType(sArrayLedAlarme1(14).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb23 = CType(CType(sArrayLedAlarme1(15).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb24 = CType(CType(sArrayLedAlarme1(16).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

            ' A value made negative by the sign conversion in Sub_ReadAlarmesWUI211 still keeps
            ' its bits here. For example, -32768 has bit 15 set and bits 0–14 clear, so only
            ' sBulb24 lights in this block.
            If (pintVlrMSA1 And 1024) = 1024 Then sBulb19.IsActive = True Else sBulb19.IsActive = False
            If (pintVlrMSA1 And 2048) = 2048 Then sBulb20.IsActive = True Else sBulb20.IsActive = False
            If (pintVlrMSA1 And 4096) = 4096 Then sBulb21.IsActive = True Else sBulb21.IsActive = False
            If (pintVlrMSA1 And 8192) = 8192 Then sBulb22.IsActive = True Else sBulb22.IsActive = False
            If (pintVlrMSA1 And 16384) = 16384 Then sBulb23.IsActive = True Else sBulb23.IsActive = False
            If (pintVlrMSA1 And 32768) = 32768 Then sBulb24.IsActive = True Else sBulb24.IsActive = False


            Dim sBulb25 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb26 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb27 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb28 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb29 As GraphicsServer.GSNet.Widgets.Bulb
            Dim sBulb30 As GraphicsServer.GSNet.Widgets.Bulb


            'Pega-se o array de bulbs para fazer a unica referencia do mesmo, aqui ha 10 leds nesta classe
            sBulb25 = CType(CType(sArrayLedAlarme2(11).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb26 = CType(CType(sArrayLedAlarme2(12).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb27 = CType(CType(sArrayLedAlarme2(13).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb28 = CType(CType(sArrayLedAlarme2(14).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb29 = CType(CType(sArrayLedAlarme2(15).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
            sBulb30 = CType(CType(sArrayLedAlarme2(16).Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

            If (pintVlrMSA2 And 1024) = 1024 Then sBulb25.IsActive = True Else sBulb25.IsActive = False
            If (pintVlrMSA2 And 2048) = 2048 Then sBulb26.IsActive = True Else sBulb26.IsActive = False
            If (pintVlrMSA2 And 4096) = 4096 Then sBulb27.IsActive = True Else sBulb27.IsActive = False
            If (pintVlrMSA2 And 8192) = 8192 Then sBulb28.IsActive = True Else sBulb28.IsActive = False
            If (pintVlrMSA2 And 16384) = 16384 Then sBulb29.IsActive = True Else sBulb29.IsActive = False
            If (pintVlrMSA2 And 32768) = 32768 Then sBulb30.IsActive = True Else sBulb30.IsActive = False

        End If

        Dim sBulb33 As GraphicsServer.GSNet.Widgets.Bulb 'SR01
        Dim sBulb34 As GraphicsServer.GSNet.Widgets.Bulb 'SR01

        ' The SR01 LEDs are two separate widgets, not entries in the alarm arrays, but they are
        ' read the same way through their first StopLight bulb.
        sBulb33 = CType(CType(VbWidgetRele1.Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        sBulb34 = CType(CType(VbWidgetRele2.Widget.DeviceList, ArrayList)(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        If (pintSR01 And 1) = 1 Then sBulb33.IsActive = True Else sBulb33.IsActive = False
        If (pintSR01 And 2) = 2 Then sBulb34.IsActive = True Else sBulb34.IsActive = False

        ' Refresh repaints the form at once, so the new LED colors show before control returns to
        ' the caller.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Reads MSA1, MSA2 and SR01 directly from the device and returns them through the ByRef
    ''' parameters. The parameters change only after a reply is decoded. On every failure path the
    ''' method shows a message, disables tmrWUI211Alarme, enables frmMain.tmrOnLineComm, clears
    ''' IsCommPoll and restores the cursor before it exits.
    ''' </summary>
    Public Sub Sub_ReadAlarmesWUI211(ByRef pintVlrMSA1 As Integer, ByRef pintVlrMSA2 As Integer, ByRef pintSR01 As Integer)

        Dim i As Integer = 0
        Dim intIndex As Integer = 0
        Dim intNumByte As Integer = 0
        Dim intVlr As Integer = 0

        Dim intEndInic As Integer = 0
        Dim intNumReg As Integer = 0

        Dim strDadosRec As String = ""
        Dim strModbus As String = ""
        Dim strQuery As String = ""
        Dim rsModbus As DAO.Recordset

        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        ' Any runtime error from the database, the conversions or the string handling jumps to
        ' trata_erro. That label does the same cleanup as a communication failure.
        On Error GoTo trata_erro

        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' Doubling "]" in the equipment name keeps a name that contains a bracket inside the
        ' delimited table identifier.
        strQuery = "SELECT * FROM [" & Replace(strNomeEqui, "]", "]]") & "_Modbus] Where Mnemonico = 'MSA1' ; "

        rsModbus = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        intEndInic = 0

        If Not rsModbus.EOF Then
            ' MoveLast is done before reading RecordCount because a DAO dynaset only counts the
            ' records it has visited so far.
            rsModbus.MoveLast()
            intNumReg = rsModbus.RecordCount
            ' With exactly one MSA1 row this asks for 3 registers, the three words that the parse
            ' below decodes as MSA1, MSA2 and SR01, read in order from MSA1's offset.
            intNumReg = intNumReg * 3
            rsModbus.MoveFirst()
            intEndInic = CType(rsModbus.Fields("Offset").Value, Integer)
        Else
            ' If MSA1 is missing, the method exits without touching the timer or the communication
            ' flags.
            MsgBox("Erro de leitura", MsgBoxStyle.Critical)
            rsModbus.Close()
            Exit Sub
        End If

        rsModbus.MoveFirst()
        rsModbus.Close()

        strModbus = Nothing

        Dim blnReadReles As Boolean = False

        ' The timer is stopped so that its tick, which DoEvents in the loop could let run, cannot
        ' start another read during this exchange. blnReadReles remembers that it has to be
        ' restarted afterwards.
        If tmrWUI211Alarme.Enabled = True Then
            blnReadReles = True
            tmrWUI211Alarme.Stop()
        End If

        ' The request frame is: unit ID, function 3, start address high and low byte, register
        ' count high and low byte. Example: offset 300 and count 3 give the bytes gbytID, 3, 1,
        ' 44, 0, 3, because 300 \ 256 = 1 and 300 Mod 256 = 44.
        strModbus = Chr(gbytID) & ChrW(&H3) & Chr(intEndInic \ 256) & Chr(intEndInic Mod 256) & Chr(intNumReg \ 256) & Chr(intNumReg Mod 256)
        Dim shtModbusTimeOut As Short = 0

        shtModbusTimeOut = 9

        strDadosRec = ""

        ' Makes up to gbytNumRetrans + 1 attempts, but only a reply of two bytes or fewer leads to
        ' another attempt. A failed send, a CRC mismatch or an exception reply ends the read at
        ' once. If every attempt is that short, the read ends with message 99 and the timer off.
        For i = 1 To gbytNumRetrans + 1
            Application.DoEvents()
            ' A False result counts as a link failure. It ends the read at once with message 102
            ' and is not retried.
            If MCO_FunboolEnvRecDado(CByte(i), strModbus, strDadosRec, shtModbusTimeOut, False, 0) = False Then
                tmrWUI211Alarme.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
                MsgBox(GetStrings(102 + gintLanguage), vbOKOnly + vbCritical, GetStrings(103 + gintLanguage))
                gblnIsCommPolling.IsCommPoll = False
                Application.UseWaitCursor = False
                Exit Sub
            End If

            frmMain.sbarLbl_Rx.Image = My.Resources.Resources.CommLightOn1
            frmMain.sbarLbl_Tx.Image = My.Resources.Resources.CommLightOff1
            'Adicionado para poder acessar o evento da Serial
            If gbytTipoConexao < 2 Then Application.DoEvents()

            MCO_Sub_GeraCRC_TCP_Com(strDadosRec)

            If Len(strDadosRec) > 2 Then
                If MCO_funbool_ComparaCRC(strDadosRec) Then
                    ' The second byte is the function code. &H83 is function 3 with its high bit
                    ' set, which marks a Modbus exception reply. The Else branch reports it
                    ' together with the exception code taken from byte 3.
                    If Asc(Mid$(strDadosRec, 2, 1)) <> &H83 Then

                        ' Byte 3 gives the number of data bytes, so taking Mid from position 4
                        ' keeps only the register data. Example: a count of 6 keeps characters 4
                        ' to 9 and drops the trailing check bytes.
                        intNumByte = Asc(Mid$(strDadosRec, 3, 1))
                        strDadosRec = Mid$(strDadosRec, 4, intNumByte)

                        Dim intCount As Integer = 0
                        intIndex = 1

                        If Len(strDadosRec) > 2 Then
                            ' The loop runs three times and intIndex stays 1, so the three passes
                            ' decode the big-endian words at data offsets 1–2, 3–4 and 5–6.
                            For intCount = 1 To ((3))
                                If intCount = 1 Then
                                    ' The word is high*256 + low. If bit 15 is set, it is read as
                                    ' a signed 16-bit value: bytes &HFF and &HFE give 65534, and
                                    ' then (65536 − 65534) × −1 = −2.
                                    intVlr = (Asc(Mid$(strDadosRec, intIndex, 1)) * &H100 + Asc(Mid$(strDadosRec, intIndex + 1, 1)))
                                    If (intVlr And &H8000) = &H8000 Then
                                        pintVlrMSA1 = (&H10000 - intVlr) * -1
                                    Else
                                        pintVlrMSA1 = intVlr

                                    End If
                                ElseIf intCount = 2 Then
                                    intVlr = (Asc(Mid$(strDadosRec, intIndex + 2, 1)) * &H100 + Asc(Mid$(strDadosRec, intIndex + 3, 1)))
                                    If (intVlr And &H8000) = &H8000 Then
                                        pintVlrMSA2 = (&H10000 - intVlr) * -1
                                    Else
                                        pintVlrMSA2 = intVlr

                                    End If
                                Else
                                    intVlr = (Asc(Mid$(strDadosRec, intIndex + 4, 1)) * &H100 + Asc(Mid$(strDadosRec, intIndex + 5, 1)))
                                    If (intVlr And &H8000) = &H8000 Then
                                        pintSR01 = (&H10000 - intVlr) * -1
                                    Else
                                        pintSR01 = intVlr

                                    End If
                                End If

                            Next
                            ' After a successful decode, this leaves the retry loop and goes to
                            ' the timer restart below.
                            Exit For
                        Else

                            ' A reply whose data is two bytes or fewer is reported with message
                            ' 232 and ends the read.
                            tmrWUI211Alarme.Enabled = False
                            frmMain.tmrOnLineComm.Enabled = True
                            MsgBox(GetStrings(232 + gintLanguage), vbOKOnly + vbInformation)

                            gblnIsCommPolling.IsCommPoll = False
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If
                    Else
                        If Asc(Mid$(strDadosRec, 2, 1)) = &H83 Then
                            tmrWUI211Alarme.Enabled = False
                            frmMain.tmrOnLineComm.Enabled = True
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(strDadosRec, 3, 1)) & "", vbOKOnly + vbInformation)
                            gblnIsCommPolling.IsCommPoll = False
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If
                    End If
                Else
                    ' A CRC mismatch ends the read with message 106 instead of trying again.
                    tmrWUI211Alarme.Enabled = False
                    MsgBox(GetStrings(106 + gintLanguage), vbOKOnly + vbInformation)
                    frmMain.tmrOnLineComm.Enabled = True
                    gblnIsCommPolling.IsCommPoll = False
                    Application.UseWaitCursor = False
                    Exit Sub
                End If
            End If
            ' This is reached only after a reply of two bytes or fewer. On the last attempt, the
            ' read gives up with message 99.
            If i > gbytNumRetrans Then
                tmrWUI211Alarme.Enabled = False
                MsgBox(GetStrings(99 + gintLanguage), vbOKOnly + vbInformation)
                frmMain.tmrOnLineComm.Enabled = True
                gblnIsCommPolling.IsCommPoll = False
                Application.UseWaitCursor = False
                Exit Sub
            End If

        Next

        ' The timer is restarted only if it was running on entry and the user has not pressed
        ' stop, which sets fblnStop in cmdRead_Click.
        If fblnStop = False Then
            If blnReadReles = True Then
                tmrWUI211Alarme.Start()
            End If
        End If

        Application.UseWaitCursor = False

        Exit Sub

' Error handler: it shows message 99 and resets the timers, the polling flag and the cursor. The
' ByRef outputs keep whatever values they had reached.
trata_erro:

        tmrWUI211Alarme.Enabled = False
        MsgBox(GetStrings(99 + gintLanguage))
        frmMain.tmrOnLineComm.Enabled = True
        gblnIsCommPolling.IsCommPoll = False
        Application.UseWaitCursor = False

        ' Clearing the error handler here means no On Error state is left active when the Sub
        ' returns.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Reads the last stored Valor of MSA1, MSA2 and SR01 from the equipment's table rather than
    ''' from the device. It returns False when no row matches or when any exception occurs. A
    ''' mnemonic with no row leaves its parameter unchanged, and if a mnemonic appears more than
    ''' once, the last row read wins.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintVlrMSA2 As Integer, ByRef pintSR01 As Integer) As Boolean

        Dim rsWUI211 As DAO.Recordset = Nothing

        Try

            Dim strQuery As String = ""

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            strQuery = "SELECT * FROM [" & Replace(strNomeEqui, "]", "]]") & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'MSA2' or Mnemonico = 'SR01' ; "

            rsWUI211 = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rsWUI211.EOF = False Then

                ' The rows come in any order, so each one is dispatched on its Mnemonico instead
                ' of by position.
                Do While rsWUI211.EOF = False

                    Select Case rsWUI211.Fields("Mnemonico").Value

                        Case "MSA1"
                            ' A Null or non-numeric Valor makes CType throw. The Catch below turns
                            ' that into a False result.
                            pintVlrMSA1 = CType(rsWUI211.Fields("Valor").Value, Integer)
                        Case "MSA2"
                            pintVlrMSA2 = CType(rsWUI211.Fields("Valor").Value, Integer)
                        Case "SR01"
                            pintSR01 = CType(rsWUI211.Fields("Valor").Value, Integer)
                    End Select

                    rsWUI211.MoveNext()

                Loop

            Else
                rsWUI211.Close()
                Return False
            End If

            rsWUI211.Close()

            Return True

        Catch ex As Exception

            ' rsWUI211 stays Nothing if OpenRecordset itself failed, so Close is called only on a
            ' recordset that was actually opened.
            If rsWUI211 IsNot Nothing Then rsWUI211.Close()
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Toggles reading on and off. When the device is online and the button shows string 77, it
    ''' sets bit 32, changes the caption to string 127, clears fblnStop and disables Close, so the
    ''' form cannot be closed while reading. Otherwise it clears bit 32 and returns to the stopped
    ''' state. Example: a status of 1 becomes 33 when reading starts and goes back to 1 when it
    ''' stops.
    ''' </summary>
    Private Sub cmdRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeitura.Click

        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' Bit 0 of gintOnLineStatus is the online flag. When it is clear, the form is always
        ' forced to the stopped state, whatever the caption says.
        If (gintOnLineStatus And 1) Then
            If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
                gintOnLineStatus = (gintOnLineStatus Or 32)


                cmdLeitura.Text = GetStrings(127 + gintLanguage)
                fblnStop = False
                cmdClose.Enabled = False
            Else

                gintOnLineStatus = (gintOnLineStatus And (Not 32))

                cmdLeitura.Text = GetStrings(77 + gintLanguage)
                fblnStop = True
                cmdClose.Enabled = True
            End If
        Else
            gintOnLineStatus = (gintOnLineStatus And (Not 32))

            cmdLeitura.Text = GetStrings(77 + gintLanguage)
            fblnStop = True
            cmdClose.Enabled = True
        End If

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' The values start at 0, so a mnemonic missing from the table shows all its LEDs off. When the
    ''' read fails, the LEDs are left as they were and False is returned.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean

        Dim pintVlrMSA1 As Integer = 0
        Dim pintVlrMSA2 As Integer = 0
        Dim pintSR01 As Integer = 0

        If funbln_GetStatusAlarm(pintVlrMSA1, pintVlrMSA2, pintSR01) = True Then
            AtualizaLeds(pintVlrMSA1, pintVlrMSA2, pintSR01)
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues a Modbus function 6 command (write single register) that writes 1 to R101's offset.
    ''' It does this by appending one entry to gAsyncCmmdSend. When the device is offline it does
    ''' nothing.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click

        '1- Endereço da estacao (byte- sem cast)
        '2- funcao (caracter ascii 006)
        '3- end da caracteristica
        '4- End do modbus  - Comando R101  

        Dim intNumOfBytes As Long
        Dim strModbus As String = ""

        If (gintOnLineStatus And 1) Then

            ' The new entry goes one past the current upper bound, and ReDim Preserve keeps the
            ' commands already queued. Example: if UBound is 2, the array becomes 0..3 and slot 3
            ' is filled.
            intNumOfBytes = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(0 To intNumOfBytes)

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            Dim strQuery As String = "SELECT * FROM [" & Replace(strNomeEqui, "]", "]]") & "_Modbus] Where Mnemonico = 'R101' ; "

            Dim rsModbus As DAO.Recordset

            rsModbus = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim intEndInic As Integer = 0

            If Not rsModbus.EOF Then
                intEndInic = CType(rsModbus.Fields("Offset").Value, Integer)
            Else
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                rsModbus.Close()
                ' If R101 is missing, the array goes back to its previous bounds, so no empty
                ' command is left in the queue.
                ReDim Preserve gAsyncCmmdSend(0 To intNumOfBytes - 1)
                Exit Sub
            End If

            rsModbus.Close()
            ' The frame is: unit ID, function 6, address high and low byte, value high and low
            ' byte (0, 1). Example: offset 1 gives gbytID, 6, 0, 1, 0, 1.
            strModbus = Chr(gbytID) & ChrW(&H6) & Chr(intEndInic \ 256) & Chr(intEndInic Mod 256) & ChrW(&H0) & ChrW(&H1)

            gAsyncCmmdSend(CInt(intNumOfBytes)).Buffer = strModbus
            ' TimeOut and CommandIndex are stored with the entry so that the code reading the
            ' queue can process it.
            gAsyncCmmdSend(CInt(intNumOfBytes)).TimeOut = 1000
            gAsyncCmmdSend(CInt(intNumOfBytes)).CommandIndex = 38

            ' While gblnReadWUI211AL is set, the alarm timer is switched off and polling is handed
            ' back to frmMain.tmrOnLineComm.
            If gblnReadWUI211AL = True Then
                tmrWUI211Alarme.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

        End If
    End Sub

End Class
