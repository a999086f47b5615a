' Implements a communication test form that turns space-separated hex byte text into a raw frame,
' sends it over a serial port or a TCP connection, and shows the reply. Text typed or loaded into
' txtSend is parsed into one character per byte, sent with retries, and any reply is written to
' txtRec. Sub_SendCmd sends through the shared MCO_ routines and checks a CRC.
' Sub_SendCmd_Profibus uses the local *_Generico chain instead: on TCP the send adds a six-byte
' header and the receive strips it, and a timer can fire this path repeatedly. Module-level flags
' such as gbytTipoConexao, gblnStopLooking and gblnGetout steer both paths.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmTestComm

    Private Sub cmdClean_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClean.Click
		txtRec.Text = vbNullString
		txtSend.Text = vbNullString
	End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub

    ''' <summary>
    ''' If a polling cycle is running, nothing is sent. When the online bit is set, nothing is sent
    ''' from here either; an entry is queued in gAsyncCmmdSend instead. Only the offline case parses
    ''' and sends txtSend immediately.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click
        Dim lngSize As Long
        Dim strBufferOut As String
        lngSize = 0
        strBufferOut = ""
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If (gintOnLineStatus And 1) <> 0 Then ' gintOnLineStatus indicates that the connection is ON/Sim/True = 1 and OFF is Nao/False = 0
            ' UBound + 1 is the next free slot, and ReDim Preserve grows the array by one while
            ' keeping earlier entries. With UBound 2, the new entry lands at index 3.
            lngSize = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSize)
            strBufferOut = ""
            gAsyncCmmdSend(lngSize).Buffer = strBufferOut
            gAsyncCmmdSend(lngSize).TimeOut = 1000
            gAsyncCmmdSend(lngSize).CommandIndex = 4
            gblnStopCyclicRead = False
            gblnIsCyclic = False
        Else
            Sub_SendCmd()
        End If
	End Sub

    ''' <summary>
    ''' Parses txtSend as hex bytes and sends them with up to gbytNumRetrans + 1 attempts. The first
    ''' reply longer than two characters is shown, either decoded after a good CRC or as a CRC
    ''' message. Every exit after the wait cursor is set clears it again.
    ''' </summary>
    Public Sub Sub_SendCmd()
        Dim intRetryCount As Short
        Dim intIndex, intIndexFound As Short
        Dim strHex, strReturn, strDataOut As String
        Dim errno As Object


        ' Parity is the only variable part of the port settings: anything other than EVEN or ODD
        ' selects no parity, always with 8 data bits and 1 stop bit.
        If (gstrParidade = "EVEN") Then
            'it is EVEN Parity
            gstrConfigPorta = "E,8,1"
        ElseIf (gstrParidade = "ODD") Then
            'it is ODD Parity
            gstrConfigPorta = "O,8,1"
        Else
            'it is NO Parity
            gstrConfigPorta = "N,8,1"
        End If

        Dim blnErrNumPort As Boolean = False
        Dim strPortNum As String = Nothing
        ' The port check reports an error through the first ByRef argument and the text to show
        ' through the second, and that text becomes the message box body.
        MCO_SubChecaPortaCom(blnErrNumPort, strPortNum)
        If blnErrNumPort Then 'PEGA EXCESSAO
            MsgBox(strPortNum, MsgBoxStyle.Critical, errno)
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Sub
        End If

        ' Values below 2 reconfigure the local port, 2 connects over the network, and larger
        ' values do neither before sending.
        If Not gbytTipoConexao >= 2 Then
            'Pressupoe que quando gbytTipoConexao vale 2 == PORT_CONN_ETHERNET, a comunicação é pela placa de rede.
            'Somente quando for PORT_CONN_PARALLEL ou PORT_CONN_SERIAL que sera necessário ajustar a porta.
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

            If gblnErrorPortNumber Then 'PEGA EXCESSAO
                Exit Sub
            End If
        ElseIf gbytTipoConexao = 2 Then
            'é PORT_CONN_ETHERNET
            sub_ConnectEneth()
        End If

        System.Windows.Forms.Application.UseWaitCursor = True

        ' The reply box is cleared before parsing, so an aborted send never leaves an earlier
        ' answer on screen.
        txtRec.Text = vbNullString
        intIndex = 1
        If Len(txtSend.Text) = 0 Then
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Sub
        End If
        ' A trailing space guarantees that InStr finds a terminator after every token, including
        ' the last one. This change is visible in the text box.
        If Mid(txtSend.Text, Len(txtSend.Text), 1) <> " " Then
            txtSend.Text = txtSend.Text & " "
        End If

        ' For "01 A2", the text becomes "01 A2 ". The first pass finds the space at 3 and reads
        ' "&H01", which is 1. The next starts at 4, finds the space at 6 and reads "&HA2", which
        ' is 162. The index then reaches 7 and the loop ends.
        Do While intIndex < Len(txtSend.Text)
            intIndexFound = InStr(intIndex, txtSend.Text, " ", CompareMethod.Binary)
            strHex = "&H" & Mid(txtSend.Text, intIndex, intIndexFound - intIndex)
            ' Each token must fit in one byte. The first token above FF aborts the whole send,
            ' shows a message and puts the caret at the end of the text.
            If Val(strHex) > 255 Then
                MsgBox(GetStrings(185 + gintLanguage), MsgBoxStyle.Information)
                With txtSend
                    .Focus()
                    .SelectionStart = Len(txtSend.Text) + 1
                    .SelectionLength = 0
                End With
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Sub
            Else
                strDataOut = strDataOut & Chr(Val(strHex))
                intIndex = intIndexFound + 1
                ' Runs of spaces are skipped, so "01   A2" parses the same as "01 A2".
                Do Until (Mid(txtSend.Text, intIndex, 1) <> " ") Or (intIndex >= Len(txtSend.Text))
                    intIndex = intIndex + 1
                Loop
                ' Stops once only trailing spaces remain, so no empty token is converted.
                If intIndex >= Len(txtSend.Text) Then
                    Exit Do
                End If

            End If
        Loop

        ' The loop makes gbytNumRetrans + 1 attempts. A failed transmit ends the method at once,
        ' while a short reply only moves on to the next attempt.
        For intRetryCount = 1 To gbytNumRetrans + 1
            If Not MCO_FunboolEnvRecDado(intRetryCount, strDataOut, strReturn, 600, False, 500) Then
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Sub
            End If

            MCO_Sub_GeraCRC_TCP_Com(strReturn)

            ' More than two characters counts as an answer and ends the retries. The "no answer"
            ' text is written only after the final attempt.
            If Len(strReturn) > 2 Then
                If MCO_funbool_ComparaCRC(strReturn) Then
                    txtRec.Text = MCO_Fun0MostraResp(strReturn)
                Else
                    txtRec.Text = GetStrings(186 + gintLanguage)
                End If
                Exit For
            ElseIf intRetryCount > gbytNumRetrans Then
                txtRec.Text = GetStrings(99 + gintLanguage)
            End If
        Next

        ' Returns focus to the command box with the caret after the last character, ready for more
        ' input.
        With txtSend
            .Focus()
            .SelectionStart = Len(txtSend.Text) + 1
            .SelectionLength = 0
        End With
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Same parse-and-retry flow as Sub_SendCmd, but the text comes from the parameter, sending
    ''' goes through MCO_FunboolEnvRecDado_Generico with a minimum reply length of 2 and no added
    ''' timeout, and replies are shown without a CRC comparison. The timer tick calls this method
    ''' with the current txtSend text.
    ''' </summary>
    Public Sub Sub_SendCmd_Profibus(ByVal pstrBufferOut As String)

        Dim intRetryCount As Short
        Dim intIndex, intIndexFound As Short
        Dim strHex, strReturn, strDataOut As String
        ' load serial define

        If (gstrParidade = "EVEN") Then
            'it is EVEN Parity
            gstrConfigPorta = "E,8,1"
        ElseIf (gstrParidade = "ODD") Then
            'it is ODD Parity
            gstrConfigPorta = "O,8,1"
        Else
            'it is NO Parity
            gstrConfigPorta = "N,8,1"
        End If

        Dim blnErrNumPort As Boolean = False
        Dim strPortNum As String = Nothing
        MCO_SubChecaPortaCom(blnErrNumPort, strPortNum)
        If blnErrNumPort Then 'PEGA EXCESSAO
            Dim errno As Object

            MsgBox(strPortNum, MsgBoxStyle.Critical, errno)
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Sub
        End If

        If Not gbytTipoConexao >= 2 Then
            'Pressupoe que quando gbytTipoConexao vale 2 == PORT_CONN_ETHERNET, a comunicação é pela placa de rede.
            'Somente quando for PORT_CONN_PARALLEL ou PORT_CONN_SERIAL que sera necessário ajustar a porta.
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

            If gblnErrorPortNumber Then 'PEGA EXCESSAO
                Exit Sub
            End If
        ElseIf gbytTipoConexao = 2 Then
            'é PORT_CONN_ETHERNET
            sub_ConnectEneth()

        End If

        strReturn = ""
        System.Windows.Forms.Application.UseWaitCursor = True
        System.Windows.Forms.Application.UseWaitCursor = True

        txtRec.Text = vbNullString
        intIndex = 1
        ' pstrBufferOut is ByVal, so the trailing space appended below changes only the local
        ' copy, not txtSend.
        If Len(pstrBufferOut) = 0 Then
            Exit Sub
        End If
        If Mid(pstrBufferOut, Len(pstrBufferOut), 1) <> " " Then
            pstrBufferOut = pstrBufferOut & " "
        End If
        ' Token parsing is identical to Sub_SendCmd; see the worked example there.
        Do While intIndex < Len(pstrBufferOut)
            intIndexFound = InStr(intIndex, pstrBufferOut, " ", CompareMethod.Binary)
            strHex = "&H" & Mid(pstrBufferOut, intIndex, intIndexFound - intIndex)
            If Val(strHex) > 255 Then
                MsgBox(GetStrings(185 + gintLanguage), MsgBoxStyle.Information)
                With txtSend
                    .Focus()
                    .SelectionStart = Len(pstrBufferOut) + 1
                    .SelectionLength = 0
                End With
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Sub
            Else
                strDataOut = strDataOut & Chr(Val(strHex))
                intIndex = intIndexFound + 1
                Do Until (Mid(pstrBufferOut, intIndex, 1) <> " ") Or (intIndex >= Len(pstrBufferOut))
                    intIndex = intIndex + 1
                Loop
                If intIndex >= Len(pstrBufferOut) Then
                    Exit Do
                End If

            End If
        Loop

        For intRetryCount = 1 To gbytNumRetrans + 1


            ' The iteration number feeds the receive wait inside the generic chain, so later
            ' attempts pass a larger elapse value.
            If Not MCO_FunboolEnvRecDado_Generico(intRetryCount, strDataOut, strReturn, 2, False, 0) Then
                Exit Sub
            End If

            MCO_Sub_GeraCRC_TCP_Com(strReturn)
            If Len(strReturn) > 2 Then
                txtRec.Text = MCO_Fun0MostraResp(strReturn)
                Exit For
            ElseIf intRetryCount > gbytNumRetrans Then
                txtRec.Text = GetStrings(99 + gintLanguage)
            End If
        Next

        With txtSend
            .Focus()
            .SelectionStart = Len(txtSend.Text) + 1
            .SelectionLength = 0
        End With
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub frmTestComm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        cmdSend.Focus()
	End Sub

    ''' <summary>
    ''' Enter (13) in the command box takes the same path as clicking Send.
    ''' </summary>
    Private Sub txtSend_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSend.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdSend_Click(cmdSend, New System.EventArgs())
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' After a numeric-keypad digit, a separator is added whenever the text length leaves remainder
    ''' 2 when divided by 3. Typing "12" gives length 2, so it becomes "12 ", and "12 34" (length 5)
    ''' becomes "12 34 ". Top-row digits and hex letters do not trigger this.
    ''' </summary>
    Private Sub txtSend_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSend.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If (KeyCode >= Keys.NumPad0) And (KeyCode <= Keys.NumPad9) And (Strings.Right(txtSend.Text, 1) <> " ") Then
            If (Len(txtSend.Text) Mod 3) = 2 Then
                txtSend.Text = txtSend.Text & Space(1)
            End If
            With txtSend
                .SelectionStart = Len(txtSend.Text) + 1
                .SelectionLength = 0
            End With
        End If
    End Sub

    Private Sub frmTestComm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sub_UpdateLanguage_frmTestComm()

    End Sub

    ''' <summary>
    ''' gintLanguage is added to each base index, so the same offset selects every caption in the
    ''' current language.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmTestComm()
        Me.Text = GetStrings(5 + gintLanguage) 'Comunicação
        fraSend.Text = GetStrings(182 + gintLanguage) 'Comando
        fraReceber.Text = GetStrings(183 + gintLanguage) 'Resposta
        cmdClean.Text = GetStrings(184 + gintLanguage) 'Limpar
        cmdClose.Text = GetStrings(9 + gintLanguage) 'Sair
        cmdSend.Text = GetStrings(78 + gintLanguage) 'Enviar
    End Sub

    ''' <summary>
    ''' Re-enables the menu entry in frmMain and closes the serial port if it is open, so the next
    ''' open starts from a closed port.
    ''' </summary>
    Private Sub frmTestComm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuTestComm, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        'Ponto em que o formulário é fechado
        If SerialPort.IsOpen = True Then
            SerialPort.Close()
        End If

    End Sub

    Private Sub txtSend_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSend.TextChanged

    End Sub

    ''' <summary>
    ''' The command-selection group box is visible only while the check box is ticked.
    ''' </summary>
    Private Sub chkProfibus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProfibus.CheckedChanged

        If chkProfibus.Checked = True Then

            ' ABRIR GROUPBOX
            gbSelectCommand.Visible = True

        Else

            ' FECHAR GROUPBOX
            gbSelectCommand.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Loads a preset frame into txtSend, then appends a checksum byte and a final 16. For LINK
    ''' STATE, every token after the first is summed; for the other presets, the first four tokens
    ''' are skipped. Any other index leaves the text as it is but still appends a checksum.
    ''' </summary>
    Private Sub cb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb.SelectedIndexChanged

        Select Case cb.SelectedIndex
            Case 0 'DIAGNOSTIC
                txtSend.Text = "68 05 05 68 87 82 6d 3C 3E"
            Case 1 ' PARAMETRIZATION
                txtSend.Text = "68 05 05 68 87 82 5d 3D 3E B8 FF FF 25 AF FE 00 E0 60 00 09 05 00 00 01 FF FF 00 00"
            Case 2 'LINK STATE

                txtSend.Text = "10 07 02 49"
        End Select

        Dim s As String = txtSend.Text, t As String()
        Dim p As Short = 0
        Dim payload As String = ""
        Dim checksum As Integer

        ' Each token is converted back to a number with the " &H" prefix, so the sum is taken over
        ' byte values, not characters.
        t = s.Split(" ")
        checksum = 0

        For pl As Short = 0 To t.Length - 1
            If cb.SelectedIndex = 2 Then
                If pl > 0 Then
                    checksum += CInt(" &H" & t(pl))
                End If
            Else
                If pl > 3 Then
                    checksum += CInt(" &H" & t(pl))
                End If
            End If

        Next

        ' Only the low byte of the sum is kept. A total of 500 gives 500 Mod 256 = 244, which is
        ' appended as "F4".
        Dim sum As Byte = checksum Mod 256
        txtSend.Text = txtSend.Text & " " & Hex(sum) & " 16"
    End Sub

    ''' <summary>
    ''' The button caption doubles as the on/off state: "Ciclico" means the timer is stopped, and
    ''' any other caption stops it.
    ''' </summary>
    Private Sub cmdCyclic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCyclic.Click

        If cmdCyclic.Text = "Ciclico" Then

            tmrProfibus.Enabled = True
            cmdCyclic.Text = "Parar"

        Else

            tmrProfibus.Enabled = False
            cmdCyclic.Text = "Ciclico"

        End If

    End Sub

    ''' <summary>
    ''' Each tick can change the interval for the following ticks, then sends whatever txtSend
    ''' currently holds.
    ''' </summary>
    Private Sub tmrProfibus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrProfibus.Tick
        Dim intInterval As Integer
        ' Only a positive integer in txtTimer is applied; empty or invalid text keeps the current
        ' interval in milliseconds.
        If Integer.TryParse(txtTimer.Text, intInterval) AndAlso intInterval > 0 Then tmrProfibus.Interval = intInterval 'MILISEGUNDOS
        Sub_SendCmd_Profibus(txtSend.Text)
    End Sub


    ''' <summary>
    ''' Adds the network header when needed and hands the frame to MCO_FunBool_BufferSaida_Generico.
    ''' A stop request set before the call or raised during it yields False.
    ''' </summary>
    Public Function MCO_FunboolEnviaDado_Generico(ByVal pstrBufferOut As String) As Boolean

        If gblnStopLooking Then
            MCO_FunboolEnviaDado_Generico = False
            Exit Function
        End If

        If gbytTipoConexao >= 2 Then
            ' For network links, five zero characters and one length character go ahead of the
            ' payload. A 3-byte frame becomes 9 characters, with 3 in the sixth.
            ' MCO_FunboolRecebeDado_Generico strips the same six characters from replies.
            pstrBufferOut = Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(Len(pstrBufferOut)) & pstrBufferOut
        Else
            pstrBufferOut = pstrBufferOut
        End If
        ' The stop flag is cleared before transmitting, so the check after the call only sees a
        ' stop raised during this send.
        gblnStopLooking = False
        MCO_FunboolEnviaDado_Generico = MCO_FunBool_BufferSaida_Generico(pstrBufferOut)
        If gblnStopLooking Then
            MCO_FunboolEnviaDado_Generico = False
            Exit Function
        End If
    End Function


    ''' <summary>
    ''' Converts each character to one byte and writes the bytes to the serial port or the network
    ''' stream. False means a write error, an abort through gblnGetout, a failed connection or a
    ''' stream that cannot both read and write.
    ''' </summary>
    Public Function MCO_FunBool_BufferSaida_Generico(ByRef pstrOutput As String) As Boolean
        ' Errors do not raise here. Err.Number is tested after the serial write, and other
        ' failures show only through the returned flag.
        On Error Resume Next
        Dim i As Integer
        Dim byteBufferOut() As Byte
        If gbytTipoConexao < 2 Then
            ' SERIAL OR PARALLEL
            ReDim byteBufferOut(Len(pstrOutput) - 1)
            For i = 0 To Len(pstrOutput) - 1
                byteBufferOut(i) = Asc(Mid(pstrOutput, i + 1, 1))
            Next
            With SerialPort
                ' Stale input is discarded before writing, so the later read sees only bytes that
                ' arrive after this frame.
                .DiscardInBuffer()
                .RtsEnable = True
                SerialPort.Write(byteBufferOut, 0, byteBufferOut.Length)
                If Err.Number <> 0 Then
                    MCO_FunBool_BufferSaida_Generico = False
                    Exit Function
                End If
                Debug.Print("Sent: {0}")
                ' Busy-waits until the output buffer is empty. It leaves early on gblnGetout,
                ' which returns False, or when the port closes.
                Do While .BytesToWrite <> 0
                    If gblnGetout Then
                        MCO_FunBool_BufferSaida_Generico = False
                        Exit Function
                    End If
                    If SerialPort.IsOpen = False Then
                        Exit Do
                    End If
                Loop
            End With

            MCO_FunBool_BufferSaida_Generico = True
        ElseIf gbytTipoConexao = 2 Then
            ' The connection is opened for every send, because the TCP read closes the stream and
            ' client after each reply.
            If Not MCO_FunBool_AbrirConexao(True, True) Or gblnGetout Then
                MCO_FunBool_BufferSaida_Generico = False
                Exit Function
            End If
            ReDim byteBufferOut(Len(pstrOutput) - 1)
            For i = 0 To Len(pstrOutput) - 1
                byteBufferOut(i) = Asc(Mid(pstrOutput, i + 1, 1))
            Next
            If networkStream.CanWrite And networkStream.CanRead Then
                networkStream.Write(byteBufferOut, 0, byteBufferOut.Length)
                Debug.Print("Sent: {0}")
            Else
                MCO_FunBool_BufferSaida_Generico = False
                Debug.Print("Falha Sent: {0}")
                networkStream.Close()
                tcpClient.Close()
                Exit Function
            End If
        End If

        ' Connection types above 2 send nothing and still reach this line and return True.
        MCO_FunBool_BufferSaida_Generico = True
        Exit Function
    End Function


    ''' <summary>
    ''' Sends the frame, then reads a reply with the given minimum length, or 256 when pintMinlen is
    ''' zero or negative. The elapse argument grows with the attempt number: attempt 1 passes 100
    ''' and attempt 3 passes 200.
    ''' </summary>
    Public Function MCO_FunboolEnvRecDado_Generico(ByVal pbytIteration As Byte, ByVal pstrBufferOut As String, ByRef pstrBufferIn As String, ByVal pintMinlen As Short, Optional ByVal pblnCheckOnline As Boolean = False, Optional ByRef plngAditionalTimeOut As Integer = 0) As Boolean

        pstrBufferIn = vbNullString

        If Not (MCO_FunboolEnviaDado_Generico(pstrBufferOut)) Then MCO_FunboolEnvRecDado_Generico = False : Exit Function

        If pintMinlen > 0 Then

            pstrBufferIn = vbNullString
            If Not MCO_FunboolRecebeDado_Generico(pstrBufferIn, pintMinlen, pbytIteration * 50 + 50, plngAditionalTimeOut) Then
                MCO_FunboolEnvRecDado_Generico = False
                Exit Function
            End If
        Else
            If Not MCO_FunboolRecebeDado_Generico(pstrBufferIn, 256, (pbytIteration * 50 + 50), plngAditionalTimeOut) Then
                MCO_FunboolEnvRecDado_Generico = False : Exit Function
            End If

        End If
        MCO_FunboolEnvRecDado_Generico = True

    End Function


    Public Function MCO_FunboolRecebeDado_Generico(ByRef pstrBufferIn As String, ByVal pintMinlen As Short, ByVal plngElapse As Integer, ByVal plngAddTimeOut As Integer) As Boolean

        Dim lngTimeOut As Integer
        ' The receive timeout is the user setting plus the extra time from the caller, in
        ' milliseconds.
        lngTimeOut = glngTimeOutUser + plngAddTimeOut
        MCO_FunboolRecebeDado_Generico = False

        ' Both branches return True. An empty reply therefore shows up as an empty pstrBufferIn,
        ' not as a False result.
        If gbytTipoConexao < 2 Then
            pstrBufferIn = MCO_FunStrBufferEntrada_Generico(pintMinlen, plngElapse, lngTimeOut)
            MCO_FunboolRecebeDado_Generico = True
        Else

            Dim strBuffer As String
            strBuffer = MCO_fun0PegaDadoTCP_Generico(pintMinlen, plngElapse, lngTimeOut, plngAddTimeOut)
            Dim lngLength As Integer
            lngLength = Len(strBuffer)
            ' Drops the six header characters. A 10-character TCP reply leaves its last 4
            ' characters, and six or fewer leave nothing.
            If lngLength > 6 Then
                pstrBufferIn = Strings.Right(strBuffer, lngLength - 6)
            Else
                pstrBufferIn = vbNullString
            End If

            MCO_FunboolRecebeDado_Generico = True

        End If

    End Function

    ''' <summary>
    ''' Makes one blocking read of up to 1025 bytes, because ReDim (1024) gives 1025 elements. The
    ''' text is decoded with the system default code page. On a timeout or any exception, the stream
    ''' and client are closed and an empty string is returned.
    ''' </summary>
    Private Function MCO_fun0PegaDadoTCP_Generico(ByVal pintMinInBufferCount As Short, ByVal plngElapse As Integer, ByVal plngTimeOut As Integer, ByVal plngAddTimeOut As Integer) As String

        Dim receiveBytes() As [Byte]

        Dim returndata As [String]

        Try
            ' Buffer to store the response bytes.
            tcpClient.ReceiveBufferSize = 1024

            ' plngTimeOut already includes the added time from MCO_FunboolRecebeDado_Generico, and
            ' 1000 ms more is added on top. A user timeout of 500 with no extra gives 1500 ms.
            tcpClient.ReceiveTimeout = plngTimeOut + plngAddTimeOut + 1000
            Dim av As Integer = tcpClient.Available

            ' Receive the TcpServer.response.
            ' Buffer to store the response bytes.
            ReDim receiveBytes(1024)

            ' String to store the response ASCII representation.
            returndata = String.Empty

            ' Read the first batch of the TcpServer response bytes.
            Dim bytes As Integer = 0
            Try
                bytes = networkStream.Read(receiveBytes, 0, receiveBytes.Length)
            Catch ex As Exception
                ' Se você chegar aqui acabou o tempo de espera
                Debug.Print("Host no response")
                networkStream.Close()
                tcpClient.Close()
                MCO_fun0PegaDadoTCP_Generico = vbNullString

                Exit Function
            End Try
            ' Use Encoding class to transform the bytes into a [String].
            returndata = System.Text.Encoding.Default.GetString(receiveBytes, 0, bytes)
            Debug.Print("Received OK: {0}")
            ' The connection is closed even after a good read, so each exchange needs a new
            ' connection.
            networkStream.Close()
            tcpClient.Close()

            If bytes > 0 Then
                MCO_fun0PegaDadoTCP_Generico = returndata
            Else
                MCO_fun0PegaDadoTCP_Generico = vbNullString
            End If

        Catch ex As Exception
            networkStream.Close()
            tcpClient.Close()
            MCO_fun0PegaDadoTCP_Generico = vbNullString
            Debug.Print("Received NOT OK: {0}")
        End Try
    End Function

    ''' <summary>
    ''' Waits until at least the minimum number of bytes is buffered or the timeout passes, then
    ''' makes one read of whatever is available. A late or short reply is returned as received.
    ''' </summary>
    Private Function MCO_FunStrBufferEntrada_Generico(ByVal pintMinInBufferCount As Short, ByVal plngElapse As Integer, ByVal plngTimeOut As Integer) As String
        MCO_FunStrBufferEntrada_Generico = Nothing

        With SerialPort
            If .BytesToRead < pintMinInBufferCount Then
                ' QUADRO SUPERBUS
                If gblnComeFromFindId Then 'For Superbus Burst, the speed is very high, so increase the timer for it
                    ' Each character takes 11 bits on the line, so characters per second is the
                    ' baud rate divided by 11. At 9600 baud with a minimum of 2, that is about
                    ' 872.7 per second, roughly 2.3 ms for both characters, plus 120 ms gives
                    ' about 122 ms.
                    Dim s_msg As Double = CInt(gstrBaudRate) / 11
                    'It sends char together with its stop bit and 2 other stop bits, therefore 11 bits of each char
                    If gstrBaudRate = "1200" Then
                        plngTimeOut = (1 / s_msg * pintMinInBufferCount * 1000) + 150
                    Else
                        plngTimeOut = (1 / s_msg * pintMinInBufferCount * 1000) + 120
                    End If
                    ' Clearing the flag makes the baud-based timeout apply to one read only.
                    gblnComeFromFindId = False
                ElseIf plngTimeOut < 60 Then
                    ' Other timeouts are raised to at least 60 ms.
                    plngTimeOut = 60
                End If
                ' DateAndTime.Timer counts seconds since midnight, so the elapsed test compares it
                ' against the timeout converted from ms to seconds.
                Dim TempoInicio As Single = DateAndTime.Timer
                Dim inicio_tempo1 As DateTime = DateAndTime.TimeOfDay
                Dim last_sec As Integer = System.DateTime.Now.Second
                Do Until (((.BytesToRead >= pintMinInBufferCount) Or ((DateAndTime.Timer - TempoInicio) > (plngTimeOut / 1000))))
                    ' A stop request ends the wait and returns Nothing instead of partial data.
                    If gblnStopLooking Then
                        MCO_FunStrBufferEntrada_Generico = Nothing
                        Exit Function
                    End If
                    If (gintOnLineStatus And 8) = 8 Then
                        If frmPrgBar.Visible = True Then
                            ' The label shows only a seconds difference within the current minute;
                            ' after a minute wrap the difference is negative and the label is left
                            ' as it is.
                            If DateAndTime.Second(DateTime.Now) - last_sec > -1 Then
                                frmPrgBar.lblTimer.Text = "Tempo: " & DateAndTime.Second(DateTime.Now) - last_sec & " s"
                            End If
                            frmPrgBar.Refresh()
                        End If
                    End If
                Loop
            End If

            ' Create a new Buffer.
            Dim receiveBuffer() As Byte
            ReDim receiveBuffer(1024)
            ' clear the previous string content
            Dim returnedData As String = String.Empty
            ' The short pause lets bytes still arriving after the threshold join the same read.
            System.Threading.Thread.Sleep(10)
            ' Receive data.

            Dim bytes As Integer = 0

            ' A read that gets no data within 200 ms raises an exception, which is caught and
            ' treated as zero bytes, giving an empty string.
            SerialPort.ReadTimeout = 200
            Try
                bytes = SerialPort.Read(receiveBuffer, 0, receiveBuffer.Length)

            Catch ex As Exception
                bytes = 0
                Debug.Print("Host no response")
            End Try
            ' Convert response bytes to an ASCII String.
            returnedData = System.Text.Encoding.Default.GetString(receiveBuffer, 0, bytes)

            MCO_FunStrBufferEntrada_Generico = returnedData

        End With
    End Function

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
