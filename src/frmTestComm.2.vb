Option Compare Text

Imports System.IO.Ports
Imports System.Threading

Friend Class frmTestComm
    Inherits System.Windows.Forms.Form
    Private Sub cmdClean_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClean.Click
        Me.txtRec.Text = vbNullString
        Me.txtSend.Text = vbNullString
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click
        Dim lngCountCmmd As Long = 0
        Dim strCommand As String = ""

        ' Sending is refused while polling is active.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) <> 0 Then
            ' Appends one entry at UBound+1, so gAsyncCmmdSend must already be dimensioned. While
            ' the online bit is set, the command is queued with an empty buffer instead of being
            ' sent directly.
            lngCountCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCountCmmd)
            strCommand = ""
            gAsyncCmmdSend(lngCountCmmd).Buffer = strCommand
            gAsyncCmmdSend(lngCountCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngCountCmmd).CommandIndex = 4
            gblnStopCyclicRead = False
            gblnIsCyclic = False
        Else
            Call Sub_SendCmd()
        End If
    End Sub

    Public Sub Sub_SendCmd()
        Dim strMode As Object

        ' Compare mode 1 is text compare, so the parity setting is case-insensitive. Any value
        ' other than EVEN or ODD selects no parity. Data bits and stop bits are always 8 and 1.
        If StrComp(gstrParidade, "EVEN", 1) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", 1) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        Dim blnError As Boolean
        Dim strMsgError As String
        strMsgError = vbNullString
        Call MCO_SubChecaPortaCom(blnError, strMsgError)
        If blnError Then
            MsgBox(strMsgError, MsgBoxStyle.Critical, strMode)
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Sub
        End If
        ' Values below 2 are USB or serial, and 2 is Ethernet. Any other value skips port setup.
        If gbytTipoConexao < 2 Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            If gblnErrorPortNumber Then
                Exit Sub
            End If
        ElseIf gbytTipoConexao = 2 Then 'Se a conexão for Ethernet então testa o ENET
            Call sub_ConnectEneth()
        End If

        Dim strRetorno As String
        Dim strBufferOutH As String
        Dim intCount As Short
        Dim intPointer As Short
        Dim strBegin As String
        Dim intI As Short



        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Application.UseWaitCursor = True
        Me.txtRec.Text = vbNullString
        intPointer = 1
        'Elimina Espacos Duplos
        If Len(Me.txtSend.Text) <> 0 Then
            If Mid(Me.txtSend.Text, Len(Me.txtSend.Text), 1) <> " " Then
                Me.txtSend.Text = Me.txtSend.Text & " "
            End If
            ' A trailing space was added, so every token ends at a space and InStr always finds
            ' one. Runs of spaces are skipped below. For example, "68  05" becomes the two bytes
            ' 0x68 and 0x05.
            While intPointer < Len(Me.txtSend.Text)
                intI = InStr(intPointer, Me.txtSend.Text, " ")
                'UPGRADE_WARNING: Couldn't resolve default property of object Val(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                strBegin = "&H" & Mid(Me.txtSend.Text, intPointer, intI - intPointer)
                ' Any token above FF is rejected and nothing is sent.
                If Val(strBegin) > 255 Then
                    MsgBox(GetStrings(185 + gintLanguage), MsgBoxStyle.Information)
                    'UPGRADE_ISSUE: Control method txtSend.SetFocus was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C18AB5D7-7B72-44CF-B0BB-44A3BBD2E5A3"'
                    With Me.txtSend
                        .Focus()
                        'UPGRADE_ISSUE: Function tab_start was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C7FBBC13-5918-481F-883E-4B764845CDE7"'
                        .SelectionStart = Len(Me.txtSend.Text) + 1
                        .SelectionLength = 0
                    End With
                    'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Sub
                End If
                strBufferOutH = strBufferOutH & Chr(CInt(Val(strBegin)))
                intPointer = intI + 1
                While Mid(Me.txtSend.Text, intPointer, 1) = " " And intPointer < Len(Me.txtSend.Text)
                    intPointer = intPointer + 1
                End While
                'Se soh tiver espacos no final entao sai do loop
                If intPointer >= Len(Me.txtSend.Text) Then
                    Exit While
                End If
            End While
            ' Makes gbytNumRetrans+1 attempts in total. A reply of two characters or fewer counts
            ' as no reply and is retried. A longer reply ends the loop whether or not its CRC
            ' matches.
            For intCount = 1 To gbytNumRetrans + 1
                If MCO_FunboolEnvRecDado(CByte(intCount), strBufferOutH, strRetorno, 600, False, 500) = False Then
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Sub
                End If
                MCO_Sub_GeraCRC_TCP_Com(strRetorno)
                If Len(strRetorno) > 2 Then
                    If MCO_funbool_ComparaCRC(strRetorno) Then
                        Me.txtRec.Text = MCO_Fun0MostraResp(strRetorno)
                        Exit For
                    Else
                        Me.txtRec.Text = GetStrings(186 + gintLanguage)
                        Exit For
                    End If
                Else
                    ' The no-reply message is written only after the last attempt.
                    If intCount > gbytNumRetrans Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object GetStrings(99 + gintLanguage). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Me.txtRec.Text = GetStrings(99 + gintLanguage)
                    End If
                End If
            Next intCount
            'UPGRADE_ISSUE: Control method txtSend.SetFocus was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C18AB5D7-7B72-44CF-B0BB-44A3BBD2E5A3"'
            With Me.txtSend
                .Focus()
                'UPGRADE_ISSUE: Function tab_start was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C7FBBC13-5918-481F-883E-4B764845CDE7"'
                .SelectionStart = Len(Me.txtSend.Text) + 1
                .SelectionLength = 0
            End With
        End If
        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Public Sub Sub_SendCmd_Profibus(ByVal pstrBufferOut As String)

        Dim strMode As Object

        If StrComp(gstrParidade, "EVEN", 1) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", 1) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        Dim blnError As Boolean
        Dim strMsgError As String
        strMsgError = vbNullString
        Call MCO_SubChecaPortaCom(blnError, strMsgError)
        If blnError Then
            MsgBox(strMsgError, MsgBoxStyle.Critical, strMode)
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Sub
        End If
        If gbytTipoConexao < 2 Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            If gblnErrorPortNumber Then
                Exit Sub
            End If
        ElseIf gbytTipoConexao = 2 Then 'Se a conexão for Ethernet então testa o ENET
            Call sub_ConnectEneth()
        End If

        Dim strRetorno As String
        Dim strBufferOutH As String
        Dim intCount As Short
        Dim intPointer As Short
        Dim strBegin As String
        Dim intI As Short

        strRetorno = ""
        System.Windows.Forms.Application.UseWaitCursor = True

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Application.UseWaitCursor = True
        Me.txtRec.Text = vbNullString
        intPointer = 1
        'Elimina Espacos Duplos
        If Len(pstrBufferOut) <> 0 Then
            If Mid(pstrBufferOut, Len(pstrBufferOut), 1) <> " " Then
                pstrBufferOut = pstrBufferOut & " "
            End If
            While intPointer < Len(pstrBufferOut)
                intI = InStr(intPointer, pstrBufferOut, " ")
                'UPGRADE_WARNING: Couldn't resolve default property of object Val(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                strBegin = "&H" & Mid(pstrBufferOut, intPointer, intI - intPointer)
                If Val(strBegin) > 255 Then
                    MsgBox(GetStrings(185 + gintLanguage), MsgBoxStyle.Information)
                    'UPGRADE_ISSUE: Control method txtSend.SetFocus was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C18AB5D7-7B72-44CF-B0BB-44A3BBD2E5A3"'
                    With Me.txtSend
                        .Focus()
                        'UPGRADE_ISSUE: Function tab_start was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C7FBBC13-5918-481F-883E-4B764845CDE7"'
                        .SelectionStart = Len(pstrBufferOut) + 1
                        .SelectionLength = 0
                    End With
                    'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Sub
                End If

                strBufferOutH = strBufferOutH & Chr(CInt(Val(strBegin)))
                intPointer = intI + 1
                While Mid(pstrBufferOut, intPointer, 1) = " " And intPointer < Len(pstrBufferOut)
                    intPointer = intPointer + 1
                End While
                'Se soh tiver espacos no final entao sai do loop
                If intPointer >= Len(pstrBufferOut) Then
                    Exit While
                End If
            End While

            For intCount = 1 To gbytNumRetrans + 1
                ' Expects at least 2 bytes and passes no extra timeout.
                If MCO_FunboolEnvRecDado_Generico(CByte(intCount), strBufferOutH, strRetorno, 2, False, 0) = False Then
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Sub
                End If
                MCO_Sub_GeraCRC_TCP_Com(strRetorno)
                ' Any reply longer than two characters ends the retries and is shown in the
                ' text box.
                If Len(strRetorno) > 2 Then
                    Me.txtRec.Text = MCO_Fun0MostraResp(strRetorno)
                    Exit For
                Else
                    If intCount > gbytNumRetrans Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object GetStrings(99 + gintLanguage). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Me.txtRec.Text = GetStrings(99 + gintLanguage)
                    End If
                End If
            Next intCount
            'UPGRADE_ISSUE: Control method txtSend.SetFocus was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C18AB5D7-7B72-44CF-B0BB-44A3BBD2E5A3"'
            With Me.txtSend
                .Focus()
                'UPGRADE_ISSUE: Function tab_start was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C7FBBC13-5918-481F-883E-4B764845CDE7"'
                .SelectionStart = Len(Me.txtSend.Text) + 1
                .SelectionLength = 0
            End With
        End If
        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub frmTestComm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Me.cmdSend.Focus()
    End Sub

    Private Sub txtSend_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSend.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Enter sends the command as if the Send button had been clicked.
        If KeyAscii = 13 Then
            Call cmdSend_Click(Me.cmdSend, New System.EventArgs())
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        ' A KeyAscii of 0 suppresses the character.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtSend_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSend.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Keys 96 to 105 are the numeric keypad digits. Typing two of them completes a pair, and a
        ' space is appended: "68 05" has length 5, and 5 Mod 3 = 2.
        If KeyCode > 95 And KeyCode < 106 And Strings.Right(Me.txtSend.Text, 1) <> " " Then
            If Len(Me.txtSend.Text) Mod 3 = 2 Then
                Me.txtSend.Text = Me.txtSend.Text & Space(1)
            End If
            'UPGRADE_ISSUE: Control method txtSend.SetFocus was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C18AB5D7-7B72-44CF-B0BB-44A3BBD2E5A3"'
            With Me.txtSend
                'UPGRADE_ISSUE: Function tab_start was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C7FBBC13-5918-481F-883E-4B764845CDE7"'
                .SelectionStart = Len(Me.txtSend.Text) + 1
                .SelectionLength = 0
            End With
        End If
    End Sub

    Private Sub frmTestComm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sub_UpdateLanguage_frmTestComm()

    End Sub

    Public Sub sub_UpdateLanguage_frmTestComm()

        Me.Text = GetStrings(5 + gintLanguage)
        Me.fraSend.Text = GetStrings(182 + gintLanguage)
        Me.fraReceber.Text = GetStrings(183 + gintLanguage)
        Me.cmdClean.Text = GetStrings(184 + gintLanguage)
        Me.cmdClose.Text = GetStrings(9 + gintLanguage)
        Me.cmdSend.Text = GetStrings(78 + gintLanguage)
    End Sub

    Private Sub frmTestComm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Re-enables the menu entry for this window and releases the serial port on close.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuTestComm, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

        If SerialPort.IsOpen Then
            SerialPort.Close()
        End If
    End Sub

    Private Sub txtSend_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSend.TextChanged

    End Sub

    Private Sub chkProfibus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProfibus.CheckedChanged
        If Me.chkProfibus.Checked = True Then
            Me.gbSelectCommand.Visible = True
        Else
            Me.gbSelectCommand.Visible = False
        End If

    End Sub

    Private Sub cb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb.SelectedIndexChanged
        Dim arrValues() As String
        Dim sum As Integer
        Dim parametrization_cmd_hex As Byte

        ' The case numbers follow the order of the items in cb. Each case replaces txtSend, so
        ' choosing again never sums a checksum that was already appended.
        Select Case Me.cb.SelectedIndex
            Case 0
                'Diagnostic Response
                Me.txtSend.Text = "68 05 05 68 87 82 6d 3C 3E"
            Case 1
                'Set Parametrization
                Me.txtSend.Text = "68 05 05 68 87 82 5d 3D 3E B8 FF FF 25 AF FE 00 E0 60 00 09 05 00 00 01 FF FF 00 00"
            Case 2
                'Get Status
                Me.txtSend.Text = "10 07 02 49"
        End Select

        arrValues = Me.txtSend.Text.Split(" ")
        sum = 0
        For j As Short = 0 To arrValues.Length - 1

            ' "Get Status" has a one-byte start, so every byte after the first is summed: 07+02+49
            ' = 0x52. The other presets skip their four-byte header, so only bytes from index 4 on
            ' count.
            If Me.cb.SelectedIndex = 2 Then
                If j > 0 Then
                    Dim tem_cmd As Integer
                    ' The string is converted to Integer implicitly, and the &H prefix makes each
                    ' token read as hexadecimal.
                    tem_cmd = " &H" & arrValues(j)
                    sum = sum + tem_cmd
                End If
            Else
                If j > 3 Then
                    Dim tem_cmd As Integer
                    tem_cmd = " &H" & arrValues(j)
                    sum = sum + tem_cmd
                End If

            End If
        Next
        ' Checksum is the byte sum modulo 256. For "Diagnostic Response" the bytes after the
        ' four-byte header are 87+82+6D+3C+3E = 496, and 496 Mod 256 = 240, so " F0 16" is
        ' appended.
        parametrization_cmd_hex = sum Mod 256
        Me.txtSend.Text = Me.txtSend.Text + " " + Hex(parametrization_cmd_hex) + " 16"
    End Sub

    Private Sub cmdCyclic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCyclic.Click
        ' Running state is kept in the button caption, so these literals must match. Option
        ' Compare Text makes the comparison case-insensitive.
        If Me.cmdCyclic.Text = "Ciclico" Then
            Me.tmrProfibus.Enabled = True
            Me.cmdCyclic.Text = "Parar"
        Else
            Me.tmrProfibus.Enabled = False
            Me.cmdCyclic.Text = "Ciclico"
        End If
    End Sub

    Private Sub tmrProfibus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrProfibus.Tick
        ' The interval is reread on every tick, so a change applies from the next tick. The first
        ' tick uses the Timer's own interval. Text that is not a whole number of at least 1 is
        ' ignored and the current interval is kept, because Timer.Interval rejects values below 1.
        Dim intInterval As Integer
        If Integer.TryParse(Me.txtTimer.Text, intInterval) AndAlso intInterval > 0 Then
            Me.tmrProfibus.Interval = intInterval
        End If
        ' Sends whatever txtSend holds at each tick, so editing the box changes the cyclic
        ' command.
        Sub_SendCmd_Profibus(Me.txtSend.Text)
    End Sub

    Public Function MCO_FunboolEnviaDado_Generico(ByVal pstrBufferOut As String) As Boolean
        'Função para gravar o dado na porta do computador
        If gblnStopLooking Then
            MCO_FunboolEnviaDado_Generico = False
            Exit Function
        End If

        If gbytTipoConexao < 2 Then
            'USB ou Serial
            pstrBufferOut = pstrBufferOut
        Else
            'Ethernet
            ' Adiciona o cabeçalho de 6 caracteres Fixo + 1byte do Comando com apenas o Tamanho dos dados
            pstrBufferOut = Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(Len(pstrBufferOut)) & pstrBufferOut
        End If

        ' Chama sub para gravar na porta serial se o flag de parada for falso
        gblnStopLooking = False
        MCO_FunboolEnviaDado_Generico = MCO_FunBool_BufferSaida_Generico(pstrBufferOut)

        If gblnStopLooking Then
            MCO_FunboolEnviaDado_Generico = False
        End If
    End Function

    Public Function MCO_FunboolEnvRecDado_Generico(ByVal pbytIteration As Byte, _
                        ByVal pstrBufferOut As String, _
                        ByRef pstrBufferIn As String, _
                        ByVal pintMinlen As Short, _
                        Optional ByVal pblnCheckOnline As Boolean = False, _
                        Optional ByRef plngAditionalTimeOut As Integer = 0) As Boolean
        'Função geral de comunicação

        ' Flag de erro igual a nulo
        pstrBufferIn = vbNullString

        ' Chama função de gravacao na serial com dado de saida
        If MCO_FunboolEnviaDado_Generico(pstrBufferOut) = False Then
            ' Se houve erro retorna para função chamadora
            MCO_FunboolEnvRecDado_Generico = False
            Exit Function
        End If
        ' A minimum length of zero or less waits for 256 bytes instead.
        If pintMinlen > 0 Then
            pstrBufferIn = vbNullString
            ' The wait per attempt grows with the attempt number: attempt 1 gives 100, attempt 3
            ' gives 200.
            If Not MCO_FunboolRecebeDado_Generico(pstrBufferIn, pintMinlen, ((pbytIteration) * 50) + 50, plngAditionalTimeOut) Then
                MCO_FunboolEnvRecDado_Generico = False
                Exit Function
            End If
        Else
            If Not MCO_FunboolRecebeDado_Generico(pstrBufferIn, 256, ((pbytIteration) * 50) + 50, plngAditionalTimeOut) Then
                MCO_FunboolEnvRecDado_Generico = False
                Exit Function
            End If
        End If
        MCO_FunboolEnvRecDado_Generico = True
    End Function

    Public Function MCO_FunboolRecebeDado_Generico(ByRef pstrBufferIn As String, ByVal pintMinlen As Short, ByVal plngElapse As Integer, ByVal plngAddTimeOut As Integer) As Boolean
        'Função para receber dado da porta do computador
        Dim lngTimeOutTotal As Integer

        ' Nova soma elapse + glngTimeOutUser
        lngTimeOutTotal = glngTimeOutUser + plngAddTimeOut

        'USB/Serial e Ethernet
        'Para USB e Serial
        If gbytTipoConexao < 2 Then
            ' Realiza a leitura do dado da entrada de dado
            pstrBufferIn = MCO_FunStrBufferEntrada_Generico(pintMinlen, plngElapse, lngTimeOutTotal)
            ' Seta a função com valor verdadeiro
            MCO_FunboolRecebeDado_Generico = True
        Else
            'Ethernet
            'Pega dado da comunicação
            Dim tempBuff As String = MCO_fun0PegaDadoTCP_Generico(pintMinlen, plngElapse, lngTimeOutTotal, plngAddTimeOut)
            'Implementação colocada para ver detalhes do cabeçalho adicional
            'Pega o tamanho do buffer para calcular 
            Dim intLenTempBuff As Integer = Len(tempBuff)
            ' The Ethernet path always reports success. An empty reply is detected by its length
            ' in the caller.
            If intLenTempBuff > 6 Then
                ' Drops the six-character header that Ethernet replies carry, matching the one
                ' added on send. Replies of six characters or fewer become Nothing.
                pstrBufferIn = Strings.Right(tempBuff, intLenTempBuff - 6)
            Else
                pstrBufferIn = Nothing
            End If

            ' Seta a função com valor verdadeiro
            MCO_FunboolRecebeDado_Generico = True
        End If
    End Function

    Private Function MCO_fun0PegaDadoTCP_Generico(ByVal pintMinInBufferCount As Short, _
                                          ByVal plngElapse As Integer, _
                                          ByVal plngTimeOut As Integer, _
                                          ByVal plngAddTimeOut As Integer) As String

        Try
            tcpClient.ReceiveBufferSize = 1024
            ' Example: with glngTimeOutUser 500 and no extra timeout, plngTimeOut is 500 and the
            ' read waits up to 1500 ms.
            tcpClient.ReceiveTimeout = plngTimeOut + plngAddTimeOut + 1000
            Dim bufferLen As Integer = tcpClient.Available
            Dim bytesRead(1024) As Byte
            Dim spResult As String = String.Empty
            Dim rc As Integer = 0
            Try
                ' A single read of at most 1025 bytes. Anything arriving after it is not collected
                ' by this call.
                rc = networkStream.Read(bytesRead, 0, bytesRead.Length)

            Catch ex As Exception
                networkStream.Close()
                tcpClient.Close()
                Return Nothing
            End Try
            spResult = System.Text.Encoding.Default.GetString(bytesRead, 0, rc)

            ' Close the stream.            
            networkStream.Close()
            ' The stream and client are closed after every exchange, including failures. Each send
            ' therefore needs a new connection, which is why the send routines call
            ' sub_ConnectEneth every time.
            tcpClient.Close()
            ' Return de string com o erro
            If rc > 0 Then
                Return spResult
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' Close the stream.
            networkStream.Close()
            tcpClient.Close()
            ' Return de string com o erro
            Return Nothing
        End Try

    End Function

    Private Function MCO_FunStrBufferEntrada_Generico(ByVal pintMinInBufferCount As Short, _
                                                      ByVal plngElapse As Integer, _
                                                      ByVal plngTimeOut As Integer) As String
        Dim sngTimer As Single
        Dim intSecs As Integer
        Dim strTime As String

        Dim dblBaudRateDiv11_Bytes As Double

        'Verificação inserida para timeout específico da Porta USB/Serial nova configuração
        If SerialPort.BytesToRead < pintMinInBufferCount Then

            If gblnComeFromFindId = True Then
                ' One-shot timeout sized from the baud rate, at 11 bits per character. At 9600
                ' baud and 2 bytes that is 2/872.7*1000 + 120, about 122 ms. At 1200 baud it is
                ' 2/109.1*1000 + 150, about 168 ms.
                dblBaudRateDiv11_Bytes = CInt(gstrBaudRate) / 11
                If gstrBaudRate = "1200" Then
                    plngTimeOut = CInt(((1 / dblBaudRateDiv11_Bytes) * pintMinInBufferCount) * 1000 + 150)
                Else
                    plngTimeOut = CInt(((1 / dblBaudRateDiv11_Bytes) * pintMinInBufferCount) * 1000 + 120)
                End If
                ' Cleared here, so only the first read after the flag is set gets the baud-based
                ' timeout.
                gblnComeFromFindId = False
            Else
                If plngTimeOut < 60 Then
                    ' Other reads wait at least 60 ms for the minimum byte count.
                    plngTimeOut = 60
                End If
            End If

            sngTimer = Microsoft.VisualBasic.Timer
            strTime = TimeOfDay
            intSecs = Second(Now)
            'Para o USB e Serial
            Do While Not (SerialPort.BytesToRead >= pintMinInBufferCount Or (Microsoft.VisualBasic.Timer - sngTimer > (plngTimeOut / 1000)))
                ' Leaving here returns Nothing, which callers treat as no reply because its length
                ' is 0.
                If gblnStopLooking = True Then Exit Function
                If ((gintOnLineStatus And 8) = 8) AndAlso frmPrgBar.Visible Then
                    ' Second(Now) wraps at the minute, so the difference can go negative. Only
                    ' non-negative counts are shown.
                    If Second(Now) - intSecs > -1 Then
                        frmPrgBar.lblTimer.Text = "Tempo: " & Second(Now) - intSecs & " s"
                    End If
                    frmPrgBar.Refresh()
                End If
            Loop
        End If

        Dim bytesRead(1024) As Byte
        Dim spResult As String = String.Empty
        System.Threading.Thread.Sleep(10)
        Dim intCharacters As Integer = 0
        SerialPort.ReadTimeout = 200
        Try
            intCharacters = SerialPort.Read(bytesRead, 0, bytesRead.Length)
        Catch ex As Exception
            intCharacters = 0
        End Try
        spResult = System.Text.Encoding.Default.GetString(bytesRead, 0, intCharacters)

        ' Retorno da string
        MCO_FunStrBufferEntrada_Generico = spResult

    End Function

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
