Option Compare Text

Partial Module Mod_Comm

    ''' <summary>
    ''' CStr(0) is "0", so these string settings start as "0", not empty; a parity of "0" selects no
    ''' parity.
    ''' </summary>
    Public gstrNumPortaCom As String = CStr(0) 'Variável para setar porta de comunicação
    Public gstrParidade As String = CStr(0) 'Variável para setar paridade de comunicação
    Public gstrConfigPorta As String = CStr(0)
    Public gstrBaudRate As String = CStr(0) 'Armazena velocidade da porta de comm
    Private readBuffer(255) As Byte
    Public gstrDataReceived As String = CStr(0)
    Public gintENPort As Short = 0
    Public glngRTSCTSTimerOut As Integer = 0
    Public glngTimeOutUser As Integer = 0
    Public glngNumDataRec As Integer = 0
    Public gcstPrgExcp As String = String.Empty
    ''' <summary>
    ''' False converts to 0, so no connection type is selected at start.
    ''' </summary>
    Public gbytTipoConexao As Byte = False
    Public gbytID As Integer = False
    Public gbytNumRetrans As Integer = 0
    Public gsngMonitorPeriod As Single = 0
    Public gblnGetout As Boolean = 0
    Public gblnErrorPortNumber As Boolean = 0
    Public gblnStopLooking As Boolean = 0
    Public gblnSendCompleted As Boolean = 0
    ''' <summary>
    ''' Despite the prefix this holds a cls_CommStatus object, not a Boolean.
    ''' </summary>
    Public gblnIsCommPolling As New cls_CommStatus 'Flag para evitar comandos repetidos 
    Public gblnAjustePadrao As Boolean = 0    'variável de ajuste de parâmetros de comunicação, para ajustá-la no TmrTimeOut.
    Public gobjFileStatus As New FileStatus ' Status de envio e recepção de arquivo.
    Public gblnShowFormGrafico As Boolean = 0
    Public gblnShowFormMonitoracao As Boolean = 0
    Public gblnShowfrmConfigWUI211 As Boolean
    Public gblnShowfrmTestComm As Boolean = 0
    Public gblnShowfrmMonitoraAlarme As Boolean = False
    Public gblnShowfrmMonitoraAlarmeWMB101 As Boolean = False
    Public gblnShowfrmMonitoraStatusWED701 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeWUC401 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeI200 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeWUI101 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeWUI301 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeWTC211 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeWUC211 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeWCC201 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeC200 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeWBT306 As Boolean = False
    Public gblnShowfrmMonitoraAlarmeWMT305 As Boolean = False
    Public gblnShowfrmWMT305_DataLog As Boolean = False
    Public gblnShowfrmWBT306_DataLog As Boolean = False

    Public gblnShowfrmWUC711_Dwl_Up As Boolean = False
    Public gblnShowfrmWUC712_Dwl_Up As Boolean = False
    Public gblnShowfrmWMB101_Dwl_Up As Boolean = False
    Public gblnShowfrmWUC401_Dwl_Up As Boolean = False
    Public gblnShowfrmI200_Dwl_Up As Boolean = False
    Public gblnShowfrmWUI101_Dwl_Up As Boolean = False
    Public gblnShowfrmWUI301_Dwl_Up As Boolean = False
    Public gblnShowfrmWTC211_Dwl_Up As Boolean = False
    Public gblnShowfrmWUC211_Dwl_Up As Boolean = False
    Public gblnShowfrmWCC201_Dwl_Up As Boolean = False
    Public gblnShowfrmC200_Dwl_Up As Boolean = False

    Public gblnShowfrmWMP511 As Boolean = False
    Public gblnShowfrmConfigWUC711 As Boolean = False
    Public gblnShowfrmConfigWUC712 As Boolean = False
    Public gblnShowfrmConfigWMB101 As Boolean = False
    Public gblnShowfrmConfigWUC401 As Boolean = False
    Public gblnShowfrmConfigI200 As Boolean = False
    Public gblnShowfrmConfigWUI101 As Boolean = False
    Public gblnShowfrmConfigWUC211 As Boolean = False
    Public gblnShowfrmConfigWTC211 As Boolean = False
    Public gblnShowfrmConfigWCC201 As Boolean = False
    Public gblnShowfrmConfigWUI301 As Boolean = False
    Public gblnReadWMP511 As Boolean = False
    Public gblnStopCyclicRead As Boolean = False
    Public gblnIsCyclic As Boolean = False
    Public gblnSenhaOk As Boolean = False
    Public gblnReadWUI211AL As Boolean = False
    Public gblnUpload As Boolean = False
    Public gblnUploading As Boolean = False
    Public gblnShowfrmWBT306_Dwl_Up As Boolean = False
    Public gblnShowfrmConfigWBT306 As Boolean = False
    Public gblnShowfrmConfigWMT305 As Boolean = False
    Public gblnShowfrmWMT305_Dwl_Up As Boolean = False
    Public gblnShowfrmWED701_Comm As Boolean = False
    Public gblnShowfrmWED701_Config As Boolean = False
    Public gblnShowfrmKMVirtual As Boolean = False
    Public gdblTimeCycle As Double = 0
    Public gblnComeFromFindId As Boolean = False
    Public gintOnLineStatus As Integer = 0
    Public tcpClient As New System.Net.Sockets.TcpClient()
    ''' <summary>
    ''' One shared port instance: MCO_AjustaPorta closes and reopens this same object instead of
    ''' creating a new one.
    ''' </summary>
    Public SerialPort As New System.IO.Ports.SerialPort()

    Public gintIndexMenuWMB101 As Integer = 0
    Public gintStatusAlarmeWMB101 As Integer = 0

    Public gblnComeFromWMT305DataLogger As Boolean = False

    ''' <summary>
    ''' Obtains the device version. Returns an error flag.
    ''' </summary>
    Public Function FunGetFirmwareVersion(ByRef pintFirmwareMajor As Integer,
                                          ByRef pintFirmwareMinor As Integer,
                                          ByRef pintFirmwareRevision As Integer) As Boolean

        Try

            Dim strFirmwareVersion() As String
            ' The result is an error flag: False means the version was read, True means it was
            ' not.
            FunGetFirmwareVersion = False

            'Se o equipamento não possuir versiona de firmware (Null),
            'é erro de comunicação
            If gtypCmdLook.strFirmwareVersion = Nothing Then
                FunGetFirmwareVersion = True
            Else
                ' Splits on '.', so "2.10.3" gives major 2, minor 10, revision 3.
                strFirmwareVersion = gtypCmdLook.strFirmwareVersion.Split(".")

                If strFirmwareVersion.Length = 3 Then
                    pintFirmwareMajor = CInt(strFirmwareVersion(0))
                    pintFirmwareMinor = CInt(strFirmwareVersion(1))
                    pintFirmwareRevision = CInt(strFirmwareVersion(2))
                ElseIf strFirmwareVersion.Length = 2 Then
                    'Se o comprimento é 2, o firmware não possui revision
                    pintFirmwareMajor = CInt(strFirmwareVersion(0))
                    ' With two parts the minor is taken only when the major is above 1, so "1.5"
                    ' leaves the minor as the caller passed it and "2.5" sets it to 5; the
                    ' revision is never touched here.
                    If pintFirmwareMajor > 1 Then pintFirmwareMinor = CInt(strFirmwareVersion(1))
                Else
                    'Se o tamanho é outro, é erro de comunicação
                    FunGetFirmwareVersion = True

                End If

            End If

        Catch erro As Exception
            ' A non-numeric part makes CInt throw; outputs assigned before it (for example the
            ' major in "3.x.1") keep their new values.
            FunGetFirmwareVersion = True

        End Try

    End Function

    Public Sub MCO_AjustaPorta(ByVal pstrBR As String, ByVal pstrSetting As String, ByVal pintComPort As Short)
        'Declara varíaveis
        'Ajusta parâmetros de comunicação conforme definições do usuário
        Dim strMsgErro As String = String.Empty

        On Error GoTo SubErrorTmrAjustaComm_Err

        '==============================================================================================================
        With SerialPort
            If .IsOpen Then
                ' The port name cannot be changed while the port is open, so it must be closed
                ' before the settings are reassigned.
                .Close()
            End If
            ' The speed arrives as text and is converted implicitly; a non-numeric value raises an
            ' error that goes to the handler below.
            .BaudRate = pstrBR

            ' A port number of 3 gives "COM3".
            .PortName = "COM" & pintComPort

            ' Parity comes from the global gstrParidade, compared ignoring case, so "even" also
            ' matches; any other text gives no parity.
            If StrComp(gstrParidade, gcstPar, vbTextCompare) = 0 Then
                .Parity = System.IO.Ports.Parity.Even
            ElseIf StrComp(gstrParidade, gcstImpar, vbTextCompare) = 0 Then
                .Parity = System.IO.Ports.Parity.Odd
            Else
                .Parity = System.IO.Ports.Parity.None
            End If

            ' Data bits and stop bits are fixed at 8 and 1 whatever the caller passes.
            .DataBits = 8
            .StopBits = System.IO.Ports.StopBits.One
            .Open()
        End With

        Exit Sub
SubErrorTmrAjustaComm_Err:

        ' On error number 5 it waits 500 ms and repeats the whole setup once; an error raised
        ' inside this handler is not caught by it and goes to the caller.
        If Err.Number = 5 Then
            Call System.Threading.Thread.Sleep(500)
            With SerialPort
                If .IsOpen Then
                    .Close()
                End If
                .BaudRate = pstrBR

                .PortName = "COM" & pintComPort

                If StrComp(gstrParidade, gcstPar, vbTextCompare) = 0 Then
                    .Parity = System.IO.Ports.Parity.Even
                ElseIf StrComp(gstrParidade, gcstImpar, vbTextCompare) = 0 Then
                    .Parity = System.IO.Ports.Parity.Odd
                Else
                    .Parity = System.IO.Ports.Parity.None
                End If

                .DataBits = 8
                .StopBits = System.IO.Ports.StopBits.One
                .Open()
            End With
        Else
            ' For any other error the setup stops here and gblnErrorPortNumber tells the caller,
            ' which tests it after this call.
            gblnErrorPortNumber = True
            Exit Sub

        End If
        ' Continues with the statement after the one that originally failed.
        Resume Next
    End Sub

    ''' <summary>
    ''' Checks, before a command goes out, that the serial port chosen ("COM" &amp; gstrNumPortaCom)
    ''' can be used: it is the port already open, or it opens. On a fault pblnErro is True and
    ''' pstrMsg says why; gblnErrorPortNumber keeps the result for the callers that test it after
    ''' MCO_AjustaPorta. The network link needs no port and is not checked here.
    ''' </summary>
    Public Sub MCO_SubChecaPortaCom(ByRef pblnErro As Boolean, ByRef pstrMsg As String)
        pblnErro = False
        If gbytTipoConexao < CommConnectType.Enet And Not (SerialPort.IsOpen And SerialPort.PortName = "COM" & gstrNumPortaCom) Then
            Try
                Using objPorta As New System.IO.Ports.SerialPort("COM" & gstrNumPortaCom)
                    objPorta.Open()
                End Using
            Catch ex As Exception
                pblnErro = True
                pstrMsg = ex.Message
            End Try
        End If
        gblnErrorPortNumber = pblnErro
    End Sub

    '=========================================================================
    '==============================================================================================================
    ' Subrotina    : MCO_Sub_GeraCRC_TCP_Com
    ' Descrição    : Gera CRC para as mensagens do TCP
    ' Entrada      : ByRef pstrBufferIn
    ' Data/Hora    : 09/08/2011/18:35
    '==============================================================================================================
    Public Sub MCO_Sub_GeraCRC_TCP_Com(ByRef pstrBufferIn As String)

        Dim strCRC As String = String.Empty

        ' The CRC is appended only for connection type 2; other types and an empty buffer leave
        ' the message unchanged.
        If gbytTipoConexao = 2 Then
            If Len(pstrBufferIn) > 0 Then
                strCRC = MCO_Fun0GeraCRC(pstrBufferIn)
                pstrBufferIn = pstrBufferIn & strCRC
            Else
                Exit Sub
            End If

        End If
    End Sub

End Module
