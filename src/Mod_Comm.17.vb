Imports System.Threading
Imports System.Drawing.Printing
Imports System.Net.Sockets
Partial Module Mod_Comm
   
#Region "Variaveis"


    '-------------------------
   
#End Region

#Region "Mensagens na Língua"
#End Region

#Region "structures"
    Public Structure gtypOnLineAsyncStructure
        Dim CommandIndex As Integer
        Dim Buffer As String
        Dim TimeOut As Long
    End Structure

    Public Structure typMonitTxError 'Indexado por Command. Cada entrada para armazenamento dos dados é o definido abaixo
        Dim intTotalTx As Integer
        Dim intTotalError As Integer
    End Structure

    Public Structure cmdlook 'Indexado por nº de equipamento. Cada nº NA posição 7 é o definido abaixo
        Dim intID As Integer 'identificador do PLC informado na pagina de look UP
        Dim strTipoEquipamento As String 'Tipo de equipamento 
        Dim strWirebus As String 'numero de serie do WB 
        Dim strFirmwareVersion As String 'firmware do equipamento
        Dim intSerialNumber As Integer 'serial number do equipamento
        Dim strConfiguration As String 'configuracao do equipamento
        Dim strDataHora As String 'data e hora do equipamento
        Dim intStatus As Integer 'quando us. clicar no botão scan by ID, verd. deste campo é colocado com 1. Quando clicar em Scan all poe 0. indica q o equip. já foi verificado em lookup
        Dim intTipoEquipamento As Integer

    End Structure

    Public Structure cmdDwlModbus
        Dim offsetInicial As Integer
        Dim offsetFinal As Integer
    End Structure

    Public Structure typlstRegHREAD
        Dim Offset As Integer
        Dim Valor As Single
    End Structure
#End Region

#Region "Sub Rotinas"
    Public Function FunBln_EscritaComando06(ByVal pstrbuffer As String, Optional ByVal pintTimeOut As Integer = 0) As Boolean
        Dim i As Integer = 0
        Dim mstrBufferOut As String = 0
        'Variável com string de comando a ser enviado pela Porta Serial;
        Dim mstrBufferIn As String = 0
        'Variável que armazena a linha de dados obtida da Porta Serial;
        Dim mintPtrBf As String = 0
        'Variável com o ponterio do buffer de entrada;
        Dim intI As String = 0
        FunBln_EscritaComando06 = False
        On Error GoTo trata_erro
        Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        ' The status bar range is 0 to 1 because a single command is sent.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim Counter As Long = 0
        sub_RxTxImg(False)
        Counter += 1
        sub_UpdatePrgBar(Counter, False)
        frmMain.sbStatusBar_Panel3.Value = Counter

        mstrBufferOut = Nothing
        mstrBufferOut = pstrbuffer

        Dim intRetorno As Short = 0
        intRetorno = 8
        mstrBufferIn = ""
        ' There are gbytNumRetrans + 1 attempts in all. With gbytNumRetrans = 2, the command goes
        ' out at most three times.
        For i = 1 To gbytNumRetrans + 1
            ' A send or receive failure ends the function at once with False and is not retried.
            If Not MCO_FunboolEnvRecDado(i, mstrBufferOut, mstrBufferIn, intRetorno, False, pintTimeOut) Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C15 + gintLanguage), vbCritical, GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C16 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(mstrBufferIn)
            'VERIFICA SE A RESPOSTA CHEGOU CORRETAMENTE
            If Len(mstrBufferIn) > 2 Then

                If MCO_funbool_ComparaCRC(mstrBufferIn) Then
                    ' A second byte equal to this value is reported as an error code taken from
                    ' the third byte, and the function returns False. Any other valid reply ends
                    ' the loop as success.
                    If Asc(Mid(mstrBufferIn, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C15 Then
                        'Pt "Código de comando"; En "Command Code"
                        If Asc(Mid(mstrBufferIn, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C15 Then
                            MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(mstrBufferIn, 3, 1)) & "", MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        Exit For
                    End If
                Else
                    ' A CRC mismatch is not retried. It ends the function with False.
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            ' This is reached only after the last attempt got no usable reply.
            If i > gbytNumRetrans Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), vbInformation)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next i

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_EscritaComando06 = True
        Application.UseWaitCursor = False
        Exit Function
' Any runtime error closes the progress UI and returns False.
trata_erro:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function
    'Controle de envio da comunicação
    Public Function MCO_FunboolEnviaDado(ByVal pstrBufferOut As String) As Boolean
        If gblnStopLooking Then
            MCO_FunboolEnviaDado = False
            Exit Function
        End If
        Dim mstrCRC As String
        Dim intID As Integer = 0
        Dim strNomeEquip As String = ""
        ' Connection types below 2 carry a trailing CRC. Any other type carries a length header
        ' instead.
        If gbytTipoConexao < 2 Then
            mstrCRC = MCO_Fun0GeraCRC(pstrBufferOut)
            pstrBufferOut = pstrBufferOut & mstrCRC
        Else
            Sub_GetIDandNomeEqui(intID, strNomeEquip)
            ' Device ID 21 gets no header while frmOnline is closed, and the raw payload is sent.
            If intID = 21 And Not MGE_CheckIsFormOpened("frmOnline") Then
                pstrBufferOut = pstrBufferOut
            Else
                ' Five zero bytes, then one byte holding the payload length, so the length must
                ' fit in a single byte.
                pstrBufferOut = Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(Len(pstrBufferOut)) & pstrBufferOut
            End If
        End If
        ' The stop flag is cleared only after the first check. A stop raised during the send still
        ' turns the result into False.
        gblnStopLooking = False
        MCO_FunboolEnviaDado = MCO_FunBool_BufferSaida(pstrBufferOut)
        If gblnStopLooking Then
            MCO_FunboolEnviaDado = False
        End If
    End Function

    ''' <summary>
    ''' Puts a frame that MCO_FunboolEnviaDado has completed on the line: on the serial port
    ''' (connection types below 2), waiting until the driver has sent every byte, or on the network
    ''' stream, which MCO_FunBool_AbrirConexao opens again for each exchange. False when the frame
    ''' could not go out or gblnGetout stopped it.
    ''' </summary>
    Public Function MCO_FunBool_BufferSaida(ByRef pstrOutput As String) As Boolean
        Dim i As Integer
        Dim byteBufferOut() As Byte

        MCO_FunBool_BufferSaida = False
        ReDim byteBufferOut(Len(pstrOutput) - 1)
        For i = 0 To Len(pstrOutput) - 1
            byteBufferOut(i) = Asc(Mid(pstrOutput, i + 1, 1))
        Next

        Try
            If gbytTipoConexao < CommConnectType.Enet Then
                With SerialPort
                    ' Stale input is dropped so it is not taken for the reply to this command.
                    .DiscardInBuffer()
                    .RtsEnable = True
                    .Write(byteBufferOut, 0, byteBufferOut.Length)
                    Do While .BytesToWrite <> 0 And .IsOpen
                        If gblnGetout Then Exit Function
                    Loop
                End With
            Else
                If Not MCO_FunBool_AbrirConexao(True, True) Or gblnGetout Then Exit Function
                networkStream.Write(byteBufferOut, 0, byteBufferOut.Length)
            End If
        Catch ex As Exception
            Exit Function
        End Try

        MCO_FunBool_BufferSaida = True
    End Function
    'Gerar o CRC de uma cadeia de caracteres
    Public Function MCO_Fun0GeraCRC(ByVal pstrOutBuf As String) As String
        Dim intI As Short
        Dim intBit As Short
        Dim intCarry As Short
        Dim mintShift As Short
        Dim intpShiftNC As Short
        'inicializa shift register (HI e LO)
        mintShift = READ_BUFFER_SIZE
        intpShiftNC = READ_BUFFER_SIZE
        'pula para o próximo caracter
        For intI = 1 To Len(pstrOutBuf)
            'XOR entre o próximo caracter e o LSB (parte baixa) do shift register
            mintShift = mintShift Xor Asc(Mid(pstrOutBuf, intI, 1))
            'Faz as operações com os 8 bits desse caracter
            For intBit = 1 To 8
                'Isola o primeiro bit, que vai ser testado
                intCarry = mintShift Mod 2
                'Realiza um shift right em mintShift, dividindo por 2 (o shift right em Basic ffica desta forma, pois não tem o DIVB)
                mintShift = mintShift \ 2
                'Se o primeiro bit de intpShiftNC era 1, tinha carry = 1(quando mintShift está = 128) → aplica o mask
                If intpShiftNC Mod 2 = 1 Then mintShift = mintShift + 128
                'Realiza um shift right em intpShiftNC, dividindo por 2
                intpShiftNC = intpShiftNC \ 2
                'Checa se o bit isolado é 1 para saber se XOR com o polinomio ou não
                If (intCarry <> 0) Then
                    ' XOR with 1 on the low byte and 160 on the high byte applies the reflected
                    ' polynomial 0xA001 (CRC-16 as used by Modbus RTU).
                    If (1 = intCarry) Then
                        mintShift = mintShift Xor 1
                        intpShiftNC = intpShiftNC Xor 160
                    End If
                End If
            Next
        Next
        'Retorna com LO e HI do CRC
        MCO_Fun0GeraCRC = Chr(mintShift) & Chr(intpShiftNC)
    End Function
    Public Sub sub_ConnectEneth()
       
        Try

            ' A new client is created only when the current one is not connected.
            If tcpClient.Connected = False Then
                tcpClient.Close()
                tcpClient = New TcpClient
                tcpClient.Connect(gstrENIP, gintENPort)
                networkStream = tcpClient.GetStream()

                If tcpClient.Connected Then

                Else

                End If
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens (pblnAbrir True) or closes the link of the connection type chosen. The network link
    ''' goes to gstrENIP:gintENPort and is closed after each reply, so each exchange opens it again.
    ''' With pblnMostraErro a link that cannot be opened is reported to the user. True when the link
    ''' is open, or closed when that was asked.
    ''' </summary>
    Public Function MCO_FunBool_AbrirConexao(ByVal pblnAbrir As Boolean, ByVal pblnMostraErro As Boolean) As Boolean
        Try
            If Not pblnAbrir Then
                If SerialPort.IsOpen Then SerialPort.Close()
                If Not IsNothing(networkStream) Then networkStream.Close()
                tcpClient.Close()
            ElseIf gbytTipoConexao < CommConnectType.Enet Then
                If Not SerialPort.IsOpen Then MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
                Return SerialPort.IsOpen
            ElseIf IsNothing(tcpClient.Client) OrElse Not tcpClient.Connected Then
                tcpClient.Close()
                tcpClient = New TcpClient
                tcpClient.Connect(gstrENIP, gintENPort)
                networkStream = tcpClient.GetStream()
            End If
            Return True
        Catch ex As Exception
            If pblnMostraErro Then MsgBox(ex.Message, MsgBoxStyle.Critical, gcstPrgExcp)
            Return False
        End Try
    End Function
    Public Sub getPassword(ByRef strSenha As String)
        Dim intID As Integer = 0
        Dim strNomeEquip As String = ""

        Call Sub_GetIDandNomeEqui(intID, strNomeEquip)
        ' Only IDs 11 and 4 get a distinct password. Every other ID, listed or not, gets the same
        ' value as Case Else.
        Select Case intID
            Case 22
                strSenha = "9999"
            Case 2, 26
                strSenha = "9999"
            Case 24
                strSenha = "9999"
            Case 25
                strSenha = "9999"
            Case 11 'Equipamento TWS
                strSenha = "17"
            Case 4 'Equipamento WIREBUS
                strSenha = "5856"
            Case 5
                strSenha = "9999"
            Case 6
                strSenha = "9999"
            Case 27
                strSenha = "9999"
            Case 31
                strSenha = "9999"
            Case 12
                strSenha = "9999"
            Case 13
                strSenha = "9999"
            Case 14
                strSenha = "9999"
            Case 15
                strSenha = "9999"
            Case 19, 34
                strSenha = "9999"
            Case 36, 37, 38, 39, 41, 42
                strSenha = "9999"
            Case Else
                strSenha = "9999"
        End Select
    End Sub

#End Region

End Module
