' Shows a device's alarm and relay status as LED bulbs on this form. The three 16-bit status words
' MSA1, MSA2 and SR01 come either live from the device, through a Modbus function-3 read in
' Sub_ReadAlarmesWUI211, or from the Valor column stored in the [<type>_Modbus] table, through
' funbln_GetStatusAlarm. funblnUpdateStatusALarm chains the stored read into AtualizaLeds. Every
' path first calls Sub_GetIDandNomeEqui, because the equipment type picks both the table name and
' how many LEDs are driven. cmdRead_Click toggles fblnStop and flag 32 of gintOnLineStatus, and
' fblnStop decides whether the alarm timer restarts after a live read.
Option Compare Text

#Region "Namespaces"
Imports DAO
Imports GraphicsServer.GSNet.Widgets
Imports System.Threading
Imports System.Data.OleDb
Imports System.Data.SqlClient
#End Region

Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps each status bit onto one bulb. Bits 0–9 of pintVlrMSA1 and pintVlrMSA2 drive entries
    ''' 1–10 of sArrayLedAlarme1 and sArrayLedAlarme2. Bits 10–15 drive entries 11–16, but only for
    ''' equipment types 5 and 2. Bits 0 and 1 of pintSR01 drive the two relay lamps. Every bulb it
    ''' reaches is set either on or off, so a cleared bit turns its LED off. Each widget's first
    ''' device must be a StopLight, or the CType cast throws.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintVlrMSA2 As Integer, ByVal pintSR01 As Integer)
        Dim sType As Integer
        Dim sTipoNome As String

        ' sType decides further down whether the upper six LEDs of each bank are updated.
        Call Sub_GetIDandNomeEqui(sType, sTipoNome)


        ' Entry n of sArrayLedAlarme1 (n = 1 to 10) takes bit n−1 of pintVlrMSA1, so
        ' ledwidget11ponto4 is bit 0 and ledwidget11ponto13 is bit 9. Array index 0 is never read
        ' here.
        Dim ledwidget11ponto4 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(1).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto4 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto4.BulbList.GetBulb(0)
        Dim ledwidget11ponto5 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(2).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto5 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto5.BulbList.GetBulb(0)
        Dim ledwidget11ponto6 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(3).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto6 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto6.BulbList.GetBulb(0)
        Dim ledwidget11ponto7 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(4).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto7 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto7.BulbList.GetBulb(0)
        Dim ledwidget11ponto8 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(5).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto8 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto8.BulbList.GetBulb(0)
        Dim ledwidget11ponto9 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(6).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto9 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto9.BulbList.GetBulb(0)
        Dim ledwidget11ponto10 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(7).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto10 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto10.BulbList.GetBulb(0)
        Dim ledwidget11ponto11 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(8).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto11 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto11.BulbList.GetBulb(0)
        Dim ledwidget11ponto12 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(9).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto12 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto12.BulbList.GetBulb(0)
        Dim ledwidget11ponto13 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(10).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto13 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto13.BulbList.GetBulb(0)

        ' Example: pintVlrMSA1 = 5 (binary 101) lights ponto4 and ponto6 and switches the other
        ' eight bulbs of this bank off.
        If (pintVlrMSA1 And 1) = 1 Then
            vLed11ponto4.IsActive = True
        Else
            vLed11ponto4.IsActive = False
        End If
        If (pintVlrMSA1 And 2) = 2 Then
            vLed11ponto5.IsActive = True
        Else
            vLed11ponto5.IsActive = False
        End If
        If (pintVlrMSA1 And 4) = 4 Then
            vLed11ponto6.IsActive = True
        Else
            vLed11ponto6.IsActive = False
        End If
        If (pintVlrMSA1 And 8) = 8 Then
            vLed11ponto7.IsActive = True
        Else
            vLed11ponto7.IsActive = False
        End If
        If (pintVlrMSA1 And 16) = 16 Then
            vLed11ponto8.IsActive = True
        Else
            vLed11ponto8.IsActive = False
        End If
        If (pintVlrMSA1 And 32) = 32 Then
            vLed11ponto9.IsActive = True
        Else
            vLed11ponto9.IsActive = False
        End If
        If (pintVlrMSA1 And 64) = 64 Then
            vLed11ponto10.IsActive = True
        Else
            vLed11ponto10.IsActive = False
        End If
        If (pintVlrMSA1 And 128) = 128 Then
            vLed11ponto11.IsActive = True
        Else
            vLed11ponto11.IsActive = False
        End If
        If (pintVlrMSA1 And 256) = 256 Then
            vLed11ponto12.IsActive = True
        Else
            vLed11ponto12.IsActive = False
        End If
        If (pintVlrMSA1 And 512) = 512 Then
            vLed11ponto13.IsActive = True
        Else
            vLed11ponto13.IsActive = False
        End If

        ' The second bank repeats the first bank's index-to-bit layout, but is fed by pintVlrMSA2.
        Dim ledwidget11ponto4B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(1).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto4B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto4B2.BulbList.GetBulb(0)
        Dim ledwidget11ponto5B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(2).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto5B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto5B2.BulbList.GetBulb(0)
        Dim ledwidget11ponto6B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(3).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto6B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto6B2.BulbList.GetBulb(0)
        Dim ledwidget11ponto7B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(4).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto7B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto7B2.BulbList.GetBulb(0)
        Dim ledwidget11ponto8B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(5).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto8B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto8B2.BulbList.GetBulb(0)
        Dim ledwidget11ponto9B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(6).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto9B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto9B2.BulbList.GetBulb(0)
        Dim ledwidget11ponto10B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(7).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto10B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto10B2.BulbList.GetBulb(0)
        Dim ledwidget11ponto11B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(8).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto11B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto11B2.BulbList.GetBulb(0)
        Dim ledwidget11ponto12B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(9).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto12B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto12B2.BulbList.GetBulb(0)
        Dim ledwidget11ponto13B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(10).Widget.DeviceList.Item(0), StopLight)
        Dim vLed11ponto13B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto13B2.BulbList.GetBulb(0)

        If (pintVlrMSA2 And 1) = 1 Then
            vLed11ponto4B2.IsActive = True
        Else
            vLed11ponto4B2.IsActive = False
        End If
        If (pintVlrMSA2 And 2) = 2 Then
            vLed11ponto5B2.IsActive = True
        Else
            vLed11ponto5B2.IsActive = False
        End If
        If (pintVlrMSA2 And 4) = 4 Then
            vLed11ponto6B2.IsActive = True
        Else
            vLed11ponto6B2.IsActive = False
        End If
        If (pintVlrMSA2 And 8) = 8 Then
            vLed11ponto7B2.IsActive = True
        Else
            vLed11ponto7B2.IsActive = False
        End If
        If (pintVlrMSA2 And 16) = 16 Then
            vLed11ponto8B2.IsActive = True
        Else
            vLed11ponto8B2.IsActive = False
        End If
        If (pintVlrMSA2 And 32) = 32 Then
            vLed11ponto9B2.IsActive = True
        Else
            vLed11ponto9B2.IsActive = False
        End If
        If (pintVlrMSA2 And 64) = 64 Then
            vLed11ponto10B2.IsActive = True
        Else
            vLed11ponto10B2.IsActive = False
        End If
        If (pintVlrMSA2 And 128) = 128 Then
            vLed11ponto11B2.IsActive = True
        Else
            vLed11ponto11B2.IsActive = False
        End If
        If (pintVlrMSA2 And 256) = 256 Then
            vLed11ponto12B2.IsActive = True
        Else
            vLed11ponto12B2.IsActive = False
        End If
        If (pintVlrMSA2 And 512) = 512 Then
            vLed11ponto13B2.IsActive = True
        Else
            vLed11ponto13B2.IsActive = False
        End If

        ' For any type other than 5 or 2, entries 11–16 are not read at all, and their bulbs keep
        ' whatever state they had before.
        Select Case sType
            Case 5, 2
                ' Entries 11–14 take bits 10–13 (ponto0 to ponto3), and entries 15–16 take bits
                ' 14–15 (ponto14 and ponto15).
                Dim ledwidget11ponto0 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(11).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto0 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto0.BulbList.GetBulb(0)
                Dim ledwidget11ponto1 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(12).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto1 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto1.BulbList.GetBulb(0)
                Dim ledwidget11ponto2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(13).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto2.BulbList.GetBulb(0)
                Dim ledwidget11ponto3 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(14).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto3 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto3.BulbList.GetBulb(0)
                Dim ledwidget11ponto14 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(15).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto14 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto14.BulbList.GetBulb(0)
                Dim ledwidget11ponto15 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme1(16).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto15 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto15.BulbList.GetBulb(0)

                If (pintVlrMSA1 And 1024) = 1024 Then
                    vLed11ponto0.IsActive = True
                Else
                    vLed11ponto0.IsActive = False
                End If
                If (pintVlrMSA1 And 2048) = 2048 Then
                    vLed11ponto1.IsActive = True
                Else
                    vLed11ponto1.IsActive = False
                End If
                If (pintVlrMSA1 And 4096) = 4096 Then
                    vLed11ponto2.IsActive = True
                Else
                    vLed11ponto2.IsActive = False
                End If
                If (pintVlrMSA1 And 8192) = 8192 Then
                    vLed11ponto3.IsActive = True
                Else
                    vLed11ponto3.IsActive = False
                End If
                If (pintVlrMSA1 And 16384) = 16384 Then
                    vLed11ponto14.IsActive = True
                Else
                    vLed11ponto14.IsActive = False
                End If
                ' The bit-15 test still works when the reader stored the word as a negative
                ' number. For example, 0x8001 becomes −32767, whose low 16 bits are still 0x8001,
                ' so And 32768 gives 32768.
                If (pintVlrMSA1 And 32768) = 32768 Then
                    vLed11ponto15.IsActive = True
                Else
                    vLed11ponto15.IsActive = False
                End If

                ' Same upper-six layout for the second bank, using bits 10–15 of pintVlrMSA2.
                Dim ledwidget11ponto0B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(11).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto0B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto0B2.BulbList.GetBulb(0)
                Dim ledwidget11ponto1B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(12).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto1B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto1B2.BulbList.GetBulb(0)
                Dim ledwidget11ponto2B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(13).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto2B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto2B2.BulbList.GetBulb(0)
                Dim ledwidget11ponto3B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(14).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto3B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto3B2.BulbList.GetBulb(0)
                Dim ledwidget11ponto14B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(15).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto14B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto14B2.BulbList.GetBulb(0)
                Dim ledwidget11ponto15B2 As GraphicsServer.GSNet.Widgets.StopLight = CType(sArrayLedAlarme2(16).Widget.DeviceList.Item(0), StopLight)
                Dim vLed11ponto15B2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidget11ponto15B2.BulbList.GetBulb(0)

                If (pintVlrMSA2 And 1024) = 1024 Then
                    vLed11ponto0B2.IsActive = True
                Else
                    vLed11ponto0B2.IsActive = False
                End If
                If (pintVlrMSA2 And 2048) = 2048 Then
                    vLed11ponto1B2.IsActive = True
                Else
                    vLed11ponto1B2.IsActive = False
                End If
                If (pintVlrMSA2 And 4096) = 4096 Then
                    vLed11ponto2B2.IsActive = True
                Else
                    vLed11ponto2B2.IsActive = False
                End If
                If (pintVlrMSA2 And 8192) = 8192 Then
                    vLed11ponto3B2.IsActive = True
                Else
                    vLed11ponto3B2.IsActive = False
                End If
                If (pintVlrMSA2 And 16384) = 16384 Then
                    vLed11ponto14B2.IsActive = True
                Else
                    vLed11ponto14B2.IsActive = False
                End If
                If (pintVlrMSA2 And 32768) = 32768 Then
                    vLed11ponto15B2.IsActive = True
                Else
                    vLed11ponto15B2.IsActive = False
                End If

        End Select

        ' The relay lamps are single widgets rather than array entries, and they are updated for
        ' every equipment type.
        Dim ledwidgetRele1 As GraphicsServer.GSNet.Widgets.StopLight = CType(VbWidgetRele1.Widget.DeviceList.Item(0), StopLight)
        Dim vRele1 As GraphicsServer.GSNet.Widgets.Bulb = ledwidgetRele1.BulbList.GetBulb(0)
        Dim ledwidgetRele2 As GraphicsServer.GSNet.Widgets.StopLight = CType(VbWidgetRele2.Widget.DeviceList.Item(0), StopLight)
        Dim vRele2 As GraphicsServer.GSNet.Widgets.Bulb = ledwidgetRele2.BulbList.GetBulb(0)
        If (pintSR01 And 1) = 1 Then
            vRele1.IsActive = True
        Else
            vRele1.IsActive = False
        End If
        If (pintSR01 And 2) = 2 Then
            vRele2.IsActive = True
        Else
            vRele2.IsActive = False
        End If

        ' Repaints now, so the new bulb states appear even when the caller keeps the UI thread
        ' busy.
        Me.Refresh()
    End Sub

    '******alterações para leitura de status de alarme ******************************************'
    Public Sub Sub_ReadAlarmesWUI211(ByRef pintVlrMSA1 As Integer, ByRef pintVlrMSA2 As Integer, ByRef pintSR01 As Integer)
        ' Reads MSA1, MSA2 and SR01 from the device in one Modbus function-3 request and returns
        ' them through the ByRef arguments. It does not update the LEDs. The start address comes
        ' from the Offset of the MSA1 row. The alarm timer is paused for the exchange and
        ' restarted only after a decoded reply while fblnStop is False. Each failure after the
        ' request ends with the timer off, frmMain.tmrOnLineComm on, IsCommPoll False and a
        ' message.
        Dim bytN_Tent As Integer
        Dim strSend As String
        Dim strReceb As String
        Dim intLenRx As Integer
        Dim succ As Boolean
        Dim intQtdBytes As Integer
        Dim ii As Integer
        Dim bytBytesReturn As Integer
        Dim bytSizeMes As Short
        Dim intNumValues As Integer
        Dim Len1 As Integer
        Dim Cont As Integer
        Dim intValLido As Integer
        Dim intOffset As Integer
        Dim rst As DAO.Recordset
        Dim blnReestablishEnable As Boolean
        Dim sTempString As String = ""
        Dim strSQL As String = ""
        Dim sType As Integer
        Dim sTipoNome As String
        ' Any runtime error in the body, including a database error, jumps to TheError. That
        ' handler does the same cleanup as a timeout, with message 99.
        On Error GoTo TheError
        Call Sub_GetIDandNomeEqui(sType, sTipoNome)
        '****lê pintVlrMSA1 *****************************'
        strSQL = "SELECT * FROM [" & sTipoNome & "_Modbus] Where Mnemonico = 'MSA1' ; "
        rst = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not (rst.EOF = True) Then
            ' A DAO dynaset's RecordCount only counts rows already visited, so MoveLast comes
            ' first. For example, one MSA1 row gives a quantity of 3 registers, which are decoded
            ' below as MSA1, MSA2 and SR01.
            rst.MoveLast()
            intQtdBytes = rst.RecordCount()   'numero de registros
            intQtdBytes = intQtdBytes * 3   'numero de bytes lidos
            rst.MoveFirst()
            intOffset = rst!Offset
        Else
            ' With no MSA1 row, the sub leaves before touching the timer, so the timer keeps its
            ' state and the ByRef values stay unchanged.
            MsgBox("Erro de leitura", MsgBoxStyle.Critical)
            rst.Close()
            Exit Sub
        End If
        Debug.WriteLine(intQtdBytes)
        rst.MoveFirst()
        rst.Close()


        strSend = Nothing
        blnReestablishEnable = False

        ' Stops the timer for the whole exchange, including the DoEvents calls below, so it cannot
        ' start another read while this one waits. blnReestablishEnable remembers whether to start
        ' it again.
        If tmrWUI211Alarme.Enabled = True Then
            blnReestablishEnable = True
            tmrWUI211Alarme.Stop()
        End If


        ' Request frame: device address gbytID, function 3, then the start address and the
        ' register quantity, each as a high byte followed by a low byte. Example: Offset 300 gives
        ' bytes 1 and 44, and a quantity of 3 gives bytes 0 and 3.
        strSend = Chr(gbytID) & Chr(3) & Chr((intOffset \ 256)) & Chr((intOffset Mod 256)) & Chr((intQtdBytes \ 256)) & Chr((intQtdBytes Mod 256))
        ' 9 is the address, function and byte-count bytes plus six data bytes, which is a
        ' function-3 reply carrying three registers.
        bytSizeMes = 9                                  'tamanho total da mensagem

        strReceb = ""
        ' Runs gbytNumRetrans + 1 times. A new attempt happens only when the reply is two bytes or
        ' shorter. If every attempt is that short, the read ends with message 99 and the timer off.
        For bytN_Tent = 1 To gbytNumRetrans + 1
            System.Windows.Forms.Application.DoEvents()

            ' A False return from the send/receive call ends the read at once with message 102.
            ' The retry loop does not try again in that case.
            If MCO_FunboolEnvRecDado(CByte(bytN_Tent), strSend, strReceb, bytSizeMes, False, 0) = False Then

                tmrWUI211Alarme.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
                MsgBox(GetStrings((102 + gintLanguage)), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings((103 + gintLanguage)))
                gblnIsCommPolling.IsCommPoll = False
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Sub
            End If

            ' Sets the status-bar lamps to show that data was received.
            frmMain.sbarLbl_Rx.Image = My.Resources.CommLightOn1              'RX pisca
            frmMain.sbarLbl_Tx.Image = My.Resources.CommLightOff1             'TX pisca

            ' Only connection types below 2 yield to the message loop a second time here.
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If

            '******confere resposta
            MCO_Sub_GeraCRC_TCP_Com(strReceb)
            ' A reply of two bytes or fewer skips every check and falls through to the retry test
            ' at the bottom of the loop.
            If Len(strReceb) > 2 Then
                If (MCO_funbool_ComparaCRC(strReceb)) Then 'confere se o pacote foi recebido corretamente
                    ' 131 is function 3 with its high bit set, which is how Modbus marks an
                    ' exception reply. Any other function byte is treated as data.
                    If Not (Asc(Mid(strReceb, 2, 1)) = 131) Then 'compara se o resto da msg esta ok
                        ' Byte 3 is the byte count. The data starts at byte 4, and Mid drops
                        ' anything after the counted bytes.
                        bytBytesReturn = Asc(Mid(strReceb, 3, 1))   'numero de bytes para o valor
                        strReceb = Mid(strReceb, 4, bytBytesReturn)  'pega os bytes com valor
                        Len1 = 1
                        Dim intAuxval As Integer


                        ' Each register is two bytes, high byte first: bytes 1–2 are MSA1, bytes
                        ' 3–4 are MSA2 and bytes 5–6 are SR01.
                        If Len(strReceb) > 2 Then
                            For Cont = 1 To 3
                                Select Case Cont
                                    Case 1
                                        intAuxval = Asc(Mid(strReceb, Len1, 1)) * 256 + Asc(Mid(strReceb, Len1 + 1, 1))
                                        ' Reads the word as a signed 16-bit value. Example: 0xFFFE
                                        ' = 65534 gives (65536 − 65534) × −1 = −2. The low 16 bits
                                        ' stay the same, so the bit tests in AtualizaLeds are
                                        ' unaffected.
                                        If (intAuxval And &H8000) = &H8000 Then
                                            pintVlrMSA1 = (65536 - intAuxval) * -1
                                        Else
                                            pintVlrMSA1 = intAuxval
                                        End If
                                    Case 2
                                        intAuxval = Asc(Mid(strReceb, Len1 + 2, 1)) * 256 + Asc(Mid(strReceb, Len1 + 3, 1))
                                        If (intAuxval And &H8000) = &H8000 Then
                                            pintVlrMSA2 = (65536 - intAuxval) * -1
                                        Else
                                            pintVlrMSA2 = intAuxval
                                        End If
                                    Case Else
                                        intAuxval = Asc(Mid(strReceb, Len1 + 4, 1)) * 256 + Asc(Mid(strReceb, Len1 + 5, 1))
                                        If (intAuxval And &H8000) = &H8000 Then
                                            pintSR01 = (65536 - intAuxval) * -1
                                        Else
                                            pintSR01 = intAuxval
                                        End If
                                End Select
                            Next
                            ' Leaving the loop here skips the retry test. This is the only path
                            ' that reaches the timer restart below.
                            Exit For
                        Else
                            ' A counted payload of two bytes or fewer is reported with message 232
                            ' and ends the read.
                            tmrWUI211Alarme.Enabled = False
                            frmMain.tmrOnLineComm.Enabled = True
                            MsgBox(GetStrings((232 + gintLanguage)), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            gblnIsCommPolling.IsCommPoll = False
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Exit Sub
                        End If

                    Else
                        ' Shows message 104 followed by the exception code, which is the third
                        ' byte of an exception reply.
                        If Asc(Mid(strReceb, 2, 1)) = 131 Then
                            tmrWUI211Alarme.Enabled = False
                            frmMain.tmrOnLineComm.Enabled = True
                            MsgBox(GetStrings((104 + gintLanguage)) & " " & Asc(Mid(strReceb, 3, 1)) & "", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            gblnIsCommPolling.IsCommPoll = False
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Exit Sub
                        End If
                    End If
                Else
                    ' A CRC mismatch ends the read at once with message 106. It is not retried.
                    tmrWUI211Alarme.Enabled = False
                    MsgBox(GetStrings((106 + gintLanguage)), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    frmMain.tmrOnLineComm.Enabled = True
                    gblnIsCommPolling.IsCommPoll = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Sub
                End If
            End If

            If bytN_Tent > gbytNumRetrans Then
                tmrWUI211Alarme.Enabled = False

                MsgBox(GetStrings((99 + gintLanguage)), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

                frmMain.tmrOnLineComm.Enabled = True
                gblnIsCommPolling.IsCommPoll = False
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Sub
            End If
        Next

        ' fblnStop is set by cmdRead_Click. When it is True, the timer stays stopped even if it
        ' was running before this read.
        If fblnStop = True Then GoTo EndSub
        If blnReestablishEnable = True Then
            tmrWUI211Alarme.Start()
        End If

EndSub:
        ' Every normal exit reaches this line, so the wait cursor is always cleared.
        System.Windows.Forms.Application.UseWaitCursor = False

        Exit Sub


TheError:
        ' Error cleanup. It leaves the alarm timer off and hands polling back to
        ' frmMain.tmrOnLineComm.
        tmrWUI211Alarme.Enabled = False
        MsgBox(GetStrings((99 + gintLanguage)))
        frmMain.tmrOnLineComm.Enabled = True
        gblnIsCommPolling.IsCommPoll = False
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Returns the values last stored in the Valor column instead of asking the device. It returns
    ''' False when no row matches or on any exception. It returns True as soon as one of the three
    ''' rows exists; arguments whose mnemonic has no row keep the values the caller passed in. If a
    ''' mnemonic has several rows, the last one read wins.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintVlrMSA2 As Integer, ByRef pintSR01 As Integer) As Boolean
        Dim strSQL As String = ""
        Dim rst As DAO.Recordset = Nothing
        Dim sType As Integer
        Dim sTipoNome As String


        Try
            Call Sub_GetIDandNomeEqui(sType, sTipoNome)
            '****lê pintVlrMSA1 *****************************'
            strSQL = "SELECT * FROM [" & sTipoNome & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'MSA2' or Mnemonico = 'SR01' ; "
            rst = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not (rst.EOF = True) Then
                'o registro é carregado de acordo com o Mnemonico
                Do While Not (rst.EOF = True)
                    ' Option Compare Text makes these string matches ignore case, so a row stored
                    ' as msa1 still fills pintVlrMSA1.
                    Select Case rst!Mnemonico
                        Case "MSA1"
                            pintVlrMSA1 = rst!Valor
                        Case "MSA2"
                            pintVlrMSA2 = rst!Valor
                        Case "SR01"
                            pintSR01 = rst!Valor
                    End Select
                    rst.MoveNext()
                Loop
            Else
                rst.Close()
                Return False

            End If
            rst.Close()
            Return True
        Catch ex As Exception
            ' rst is still Nothing if Sub_GetIDandNomeEqui or OpenRecordset threw, so Close is
            ' only called on a recordset that was actually opened.
            If rst IsNot Nothing Then rst.Close()
            Return False
        End Try
    End Function

    Private Sub cmdRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeitura.Click
        ' Reads the equipment type in the same way as the other methods of this form.
        Dim sType As Integer
        Dim sTipoNome As String

        Call Sub_GetIDandNomeEqui(sType, sTipoNome)
        ' Bit 0 of gintOnLineStatus is the only condition that lets a click start reading. Without
        ' it, the click always forces the stopped state.
        If (gintOnLineStatus And 1) <> 0 Then
            ' The button caption holds the state: a caption equal to string 77 means idle, so this
            ' click starts reading, and any other caption means this click stops it. Under Option
            ' Compare Text the comparison ignores case.
            If cmdLeitura.Text = GetStrings((77 + gintLanguage)) Then
                ' While reading, flag 32 is set, fblnStop is False (so Sub_ReadAlarmesWUI211 may
                ' restart its timer), and cmdClose is disabled so the form cannot close in the
                ' middle of a read.
                gintOnLineStatus = gintOnLineStatus Or 32
                cmdLeitura.Text = GetStrings((127 + gintLanguage))
                fblnStop = False
                cmdClose.Enabled = False
            Else
                ' Stopping clears only flag 32, leaves the other bits of gintOnLineStatus as they
                ' were, and enables closing again.
                gintOnLineStatus = gintOnLineStatus And Not 32
                cmdLeitura.Text = GetStrings((77 + gintLanguage))
                fblnStop = True
                cmdClose.Enabled = True
            End If
        Else
            ' When offline, the click puts the form in the stopped state whatever the caption
            ' showed.
            gintOnLineStatus = gintOnLineStatus And Not 32
            cmdLeitura.Text = GetStrings((77 + gintLanguage))
            fblnStop = True
            cmdClose.Enabled = True
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The three words start at 0. For example, if only the MSA1 row exists, MSA2 and SR01 stay 0
    ''' and AtualizaLeds switches their LEDs off. On a False result the LEDs are left untouched.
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

    ''' <summary>
    ''' Can only be reached while cmdClose is enabled, which cmdRead_Click allows only in the
    ''' stopped state.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
