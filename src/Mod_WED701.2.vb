' Talks to a data logger over a text command channel and keeps its connection details in a local
' DAO table. Each command function builds a "DL200 ..." string and hands it to
' MCO_FunboolEnvRecDado with a wait type of 300 and a final timeout argument. It then checks the
' reply text, and on failure shows a message box and closes frmPrgBar. FunBlnWED701GetUploadFile
' instead reads tcpClient/networkStream directly and appends the received file, decoded when its
' header asks for it, to gstrArquivoWED701. Module-level fields carry results between calls, such
' as the comma-split status in gstrArrayStatus.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System
Imports System.Net.Sockets
Imports System.Text

Module Mod_WED701
    Public gblnBaixarArquivoWED701 As Boolean = False
    Public gblnWED701CmdDir As Boolean = False
    ''' <summary>
    ''' Target path for FunBlnWED701GetUploadFile; every received chunk is appended, so any content
    ''' already in the file stays in front of the new data.
    ''' </summary>
    Public gstrArquivoWED701 As String = ""
    Public glngNumFramesWED701BaixarArquivo As Long = 0
    ''' <summary>
    ''' Filled by FunBln_WED701_MonitStatus with the status reply split at each comma; it stays
    ''' Nothing until a non-empty status reply has arrived.
    ''' </summary>
    Public gstrArrayStatus() As String
    ''' <summary>
    ''' Receives the whole first chunk when its ninth character is neither "E" nor "N", so the
    ''' caller can see what came back instead of a file.
    ''' </summary>
    Public gstrWED701BufferDwlFile As String = ""
    Public gstrIPAddress As String = ""
    Public gstrMask As String = ""
    Public gstrGateway As String = ""
    Public gstrMac As String = ""
    Public gintAjusteTCPWED701 As Integer = 100

    Public Structure DadosArquivosWED701
        Dim Nome As String
        Dim Caminho As String
        Dim slngTamanho As Long
    End Structure
    Public gstructBaixarTodosArquivos() As DadosArquivosWED701

    Private _gProIntIndexArquivo As Integer
    ''' <summary>
    ''' Plain wrapper over _gProIntIndexArquivo with no range check; any Integer is stored as given.
    ''' </summary>
    Public Property MWED701_ProIntIndexArquivo() As Integer
        Get
            Return _gProIntIndexArquivo
        End Get
        Set(ByVal value As Integer)
            _gProIntIndexArquivo = value
        End Set
    End Property


    ''' <summary>
    ''' Reads only the first row of WED701_Comm. Each ByRef argument is overwritten only when a row
    ''' exists and its column is not null, so whatever the caller preset is kept otherwise; Option
    ''' Strict Off converts the field values to String implicitly.
    ''' </summary>
    Public Sub Sub_GeIPfromDB(ByRef pstrIP As String, ByRef pstrMask As String)
        Dim strSQL As String
        Dim rst As DAO.Recordset

        strSQL = "SELECT * FROM WED701_Comm ;"
        rst = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rst.EOF Then
            If (Not (rst.Fields("IP").Value Is DBNull.Value)) Then
                pstrIP = rst.Fields("IP").Value
            End If
            If (Not (rst.Fields("Mask").Value Is DBNull.Value)) Then
                pstrMask = rst.Fields("Mask").Value
            End If
        End If
        rst.Close()
    End Sub
    ''' <summary>
    ''' Asks the device for its status, making up to gbytNumRetrans + 1 attempts. A non-empty reply
    ''' is split into gstrArrayStatus and gives True. A send/receive failure shows an error and
    ''' stops at once with False. Empty replies are retried, and after the last one the progress bar
    ''' is closed and False is returned.
    ''' </summary>
    Public Function FunBln_WED701_MonitStatus() As Boolean
        Dim bytId As Integer
        Dim strNome As String = ""

        Call Sub_GetIDandNomeEqui(bytId, strNome)

        FunBln_WED701_MonitStatus = False

        Dim bytRetransCount As Integer
        Dim shrWaitRespType As Short
        Dim strRespRecv As String
        Dim strComando As String

        shrWaitRespType = 300
        strRespRecv = ""
        strComando = "DL200 STATUS"

        ' With gbytNumRetrans = 2, attempts 1, 2 and 3 are made, and only the third empty reply
        ' satisfies bytRetransCount > gbytNumRetrans.
        For bytRetransCount = 1 To gbytNumRetrans + 1
            strRespRecv = vbNullString

            Call sub_RxTxImg(False)

            If (MCO_FunboolEnvRecDado(bytRetransCount, strComando, strRespRecv, shrWaitRespType, False)) = False Then
                ' erro
                MsgBox("Erro comunicação!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                Exit For
            Else
                If strRespRecv <> "" Then
                    ' The whole reply is split, so any text before the first comma becomes
                    ' gstrArrayStatus(0).
                    gstrArrayStatus = strRespRecv.Split(",")
                    FunBln_WED701_MonitStatus = True
                    Exit For
                Else
                    If (bytRetransCount > gbytNumRetrans) Then
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                    End If
                End If
            End If

        Next

    End Function
    ''' <summary>
    ''' Receives a file pushed by the device and appends it chunk by chunk to gstrArquivoWED701. The
    ''' first chunk's ninth character picks the mode: "E" turns on decoding and "N" leaves the data
    ''' as is. Because of Option Compare Text, "e" and "n" match as well. Anything else is stored in
    ''' gstrWED701BufferDwlFile and ends the call with False.
    ''' </summary>
    Public Function FunBlnWED701GetUploadFile() As Boolean
        Try
            Dim lngTotBytesFile As Long
            Dim lngCountFile As Long = 0

            ' ReceiveTimeout is in milliseconds; a Read that waits 2 seconds with no data throws,
            ' which leaves the loop through the Catch below.
            tcpClient.ReceiveBufferSize = 1024
            tcpClient.ReceiveTimeout = 2000

            Const BufferSize As Integer = &H400 ' 1KByte

            lngTotBytesFile = tcpClient.Available

            ' VB array bounds are inclusive, so data has indexes 0 to &H400 and each Read can take
            ' up to 1025 bytes.
            Dim data(BufferSize) As Byte
            Dim response As New StringBuilder()
            Dim numBytes As Integer
            Dim intCountTimeOut As Short
            Dim strGetBuffer As String = ""
            Dim lngCountLoop As Long
            Dim bolOkCalEndFile As Boolean = False

            'read data
            If (networkStream.CanRead) Then
                Do
                    'Recebe os dados do servidor
                    numBytes = networkStream.Read(data, 0, data.Length)
                    If numBytes > 0 Then intCountTimeOut = 0
                    ' Bytes become text with Encoding.Default, and the same encoding is used when
                    ' appending to the file, so the written bytes follow that code page.
                    strGetBuffer = Encoding.Default.GetString(data, 0, numBytes)
                    lngCountLoop = lngCountLoop + 1

                    ' Only the first chunk carries the header. If it is shorter than 9 characters,
                    ' including a zero-byte read, Mid returns an empty string and the chunk is
                    ' handled as a wrong file.
                    If lngCountLoop = 1 Then

                        If Mid(strGetBuffer, 9, 1) = "E" Then 'encrypted
                            bolOkCalEndFile = True
                            ' Decoding starts at character 11, so the first 10 header characters
                            ' are written unchanged. Each later character has 10 subtracted from
                            ' its code and is then XORed with &H33: a code of 75 gives 65, and 65
                            ' Xor &H33 gives 114.
                            For intCountByte As Integer = 11 To strGetBuffer.Length
                                Dim bytValor As Integer
                                bytValor = Asc(Mid(strGetBuffer, intCountByte, 1)) - 10
                                bytValor = bytValor Xor &H33
                                Mid(strGetBuffer, intCountByte, 1) = Chr(bytValor)
                            Next
                        ElseIf Mid(strGetBuffer, 9, 1) = "N" Then 'unencrypted
                            bolOkCalEndFile = False
                        Else ' wrong file
                            gstrWED701BufferDwlFile = strGetBuffer
                            Exit Function
                        End If
                    Else
                        ' Once the header turned decoding on, every later chunk is decoded from
                        ' its first character with the same subtract-10-then-XOR step.
                        If bolOkCalEndFile Then
                            For intCountByte As Integer = 1 To strGetBuffer.Length
                                Dim bytValor As Integer
                                bytValor = Asc(Mid(strGetBuffer, intCountByte, 1)) - 10
                                bytValor = bytValor Xor &H33
                                Mid(strGetBuffer, intCountByte, 1) = Chr(bytValor)
                            Next
                        End If
                    End If

                    ' Appends rather than overwrites, so chunks accumulate in arrival order.
                    My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, strGetBuffer, True, Encoding.Default)

                    ' Progress counts chunks, not bytes; any exception from ReportProgress is
                    ' swallowed so reporting cannot stop the transfer.
                    Try
                        lngCountFile = lngCountFile + 1
                        frmMain.bgwThread_Comm_Upload_WED701.ReportProgress(lngCountFile)
                    Catch ex As Exception
                    End Try

                    ' intCountTimeOut is reset by every non-empty read, so it reaches 30 only
                    ' through consecutive zero-byte reads, as after the peer closes the
                    ' connection. That takes about 30 × 100 ms = 3 seconds and ends the call with
                    ' False. While the connection stays open but silent, Read waits out the 2000
                    ' ms ReceiveTimeout and throws instead.
                    If networkStream.DataAvailable = False Then
                        Threading.Thread.Sleep(100)
                        intCountTimeOut = intCountTimeOut + 1
                        If intCountTimeOut >= 30 Then
                            Exit Do
                        End If
                    End If
                Loop

            End If

        Catch ex As Exception
            ' Any exception, including a Read timeout, closes both the stream and the client, so
            ' they cannot be used for the next command.
            networkStream.Close()
            tcpClient.Close()
            ' The only place that returns True: Err.Number must be &H39 and
            ' gblnBaixarArquivoWED701 must be set. The non-short-circuit And evaluates both sides.
            If ((Err.Number = &H39) And gblnBaixarArquivoWED701) Then
                FunBlnWED701GetUploadFile = True
            Else
                FunBlnWED701GetUploadFile = False
            End If
        End Try
    End Function
    ''' <summary>
    ''' Starts capture for rule pintRegra; for example, 2 sends "DL200 CAPTURE2" with 4000 as the
    ''' last argument. Both "Start Log2 Append OK." and "Log2 already it was initiated." count as
    ''' success, compared case-insensitively. The loop runs 1 To 1, so the exhausted-retries message
    ''' appears only when gbytNumRetrans is 0; otherwise an unexpected reply returns False without a
    ''' message.
    ''' </summary>
    Public Function FunBlnSendCmdIniciarRegra(ByVal pintRegra As Integer) As Boolean
        Dim bytRetransCount As Integer
        Dim shrWaitRespType As Short
        Dim strRespRecv As String
        Dim strComando As String

        FunBlnSendCmdIniciarRegra = False

        shrWaitRespType = 300

        ' The wait cursor is switched off again on every exit path, including the early Exit
        ' Function branches.
        System.Windows.Forms.Application.UseWaitCursor = True

        strRespRecv = ""
        strComando = "DL200 CAPTURE" & pintRegra

        For bytRetransCount = 1 To 1
            strRespRecv = vbNullString

            Call sub_RxTxImg(False)

            If (MCO_FunboolEnvRecDado(bytRetransCount, strComando, strRespRecv, shrWaitRespType, False, 4000)) = False Then
                ' erro
                MsgBox("Erro Enviar comando Iniciar captura!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Function
            Else
                If strRespRecv = "Start Log" & pintRegra & " Append OK." Then
                    FunBlnSendCmdIniciarRegra = True
                    Exit For
                ElseIf strRespRecv = "Log" & pintRegra & " already it was initiated." Then
                    FunBlnSendCmdIniciarRegra = True
                    Exit For
                Else
                    If (bytRetransCount > gbytNumRetrans) Then
                        MsgBox("Erro Enviar comando Iniciar captura!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            End If

        Next

        System.Windows.Forms.Application.UseWaitCursor = False

    End Function
    ''' <summary>
    ''' Stops capture for pintRegra with "DL200 STOP" &amp; pintRegra. The only accepted reply is
    ''' "Stop Log" &amp; pintRegra &amp; " OK.", for example "Stop Log3 OK." for 3. It is a single
    ''' attempt with 1000 as the last argument, and the final wait-cursor reset also runs after the
    ''' Exit For branches.
    ''' </summary>
    Public Function FunBlnSendCmdPararRegra(ByVal pintRegra As Integer) As Boolean
        Dim bytRetransCount As Integer
        Dim shrWaitRespType As Short
        Dim strRespRecv As String
        Dim strComando As String

        FunBlnSendCmdPararRegra = False

        shrWaitRespType = 300

        strRespRecv = ""
        strComando = "DL200 STOP" & pintRegra

        System.Windows.Forms.Application.UseWaitCursor = True
        For bytRetransCount = 1 To 1
            strRespRecv = vbNullString

            Call sub_RxTxImg(False)

            If (MCO_FunboolEnvRecDado(bytRetransCount, strComando, strRespRecv, shrWaitRespType, False, 1000)) = False Then
                ' erro
                MsgBox("Erro Enviar comando Stop captura!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Function
            Else
                If strRespRecv = "Stop Log" & pintRegra & " OK." Then
                    FunBlnSendCmdPararRegra = True
                    Exit For
                Else
                    If (bytRetransCount > gbytNumRetrans) Then
                        MsgBox("Erro Enviar comando Stop captura!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit For
                    End If
                End If
            End If

        Next

        System.Windows.Forms.Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Reads the device clock with "DL200 GET TIME". A reply starting with "DL200" is split at "=",
    ''' and its second and third pieces form the ByRef result: "DL200 X=a=b" yields "Time: a b". The
    ''' reply must therefore hold at least two "=" signs. On failure pstrDataHora keeps its old
    ''' value and False is returned.
    ''' </summary>
    Public Function FunblnSendCmdLerRelogio(ByRef pstrDataHora As String) As Boolean
        Dim bytRetransCount As Integer
        Dim shrWaitRespType As Short
        Dim strRespRecv As String
        Dim strComando As String

        FunblnSendCmdLerRelogio = False

        shrWaitRespType = 300

        strRespRecv = ""
        strComando = "DL200 GET TIME"

        For bytRetransCount = 1 To 1
            strRespRecv = vbNullString

            Call sub_RxTxImg(False)

            If (MCO_FunboolEnvRecDado(bytRetransCount, strComando, strRespRecv, shrWaitRespType, False, 100)) = False Then
                ' erro
                MsgBox("Erro Enviar comando Ler Data/Hora!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Function
            Else
                If Mid(strRespRecv, 1, 5) = "DL200" Then
                    Dim strArrayIPs() As String
                    strArrayIPs = strRespRecv.Split("=")
                    pstrDataHora = "Time: " & strArrayIPs(1) + " " + strArrayIPs(2)
                    FunblnSendCmdLerRelogio = True
                    Exit For
                Else
                    If (bytRetransCount > gbytNumRetrans) Then
                        MsgBox("Erro Enviar comando Data/Hora!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit For
                    End If
                End If
            End If

        Next

        System.Windows.Forms.Application.UseWaitCursor = False

    End Function
    ''' <summary>
    ''' Sends pstrDataHora unchanged as the whole command, so the caller builds the complete command
    ''' text, and the argument is never written back. The reply is parsed as in
    ''' FunblnSendCmdLerRelogio, but the "Time: ..." text is the return value; an empty string means
    ''' failure.
    ''' </summary>
    Public Function FunStrSendCmdSyncRelogio(ByRef pstrDataHora As String) As String
        Dim bytRetransCount As Integer
        Dim shrWaitRespType As Short
        Dim strRespRecv As String
        Dim strComando As String

        FunStrSendCmdSyncRelogio = ""

        shrWaitRespType = 300

        strRespRecv = ""
        strComando = pstrDataHora

        For bytRetransCount = 1 To 1
            strRespRecv = vbNullString

            Call sub_RxTxImg(False)

            If (MCO_FunboolEnvRecDado(bytRetransCount, strComando, strRespRecv, shrWaitRespType, False, 100)) = False Then
                ' erro
                MsgBox("Erro Enviar comando Sync Data/Hora!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Function
            Else
                If Mid(strRespRecv, 1, 5) = "DL200" Then
                    Dim strArrayIPs() As String
                    strArrayIPs = strRespRecv.Split("=")
                    FunStrSendCmdSyncRelogio = "Time: " & strArrayIPs(1) + " " + strArrayIPs(2)
                    Exit For
                Else
                    If (bytRetransCount > gbytNumRetrans) Then
                        MsgBox("Erro Enviar comando Sync Data/Hora!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit For
                    End If
                End If
            End If

        Next

        System.Windows.Forms.Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Reads the battery voltage while showing frmPrgBar. It returns -1 when the exchange fails or
    ''' the reply does not start with "DL200".
    ''' </summary>
    Public Function FunsngSendCmdLerVoltsBateria() As Single
        frmPrgBar.Show()
        Call sub_EnableImg(False)
        Call sub_UpdatePrgBar(0, False)
        Call sub_SettingPartProg(4, 2)
        frmPrgBar.lblStatus.Text = "Enviando comando: Voltagem bateria."

        Dim lngVarInd As Long = 0

        lngVarInd = lngVarInd + 1
        Call sub_UpdatePrgBar(lngVarInd, False)

        Dim bytRetransCount As Integer
        Dim shrWaitRespType As Short
        Dim strRespRecv As String
        Dim strComando As String

        System.Windows.Forms.Application.UseWaitCursor = True

        FunsngSendCmdLerVoltsBateria = -1

        shrWaitRespType = 300

        strRespRecv = ""
        strComando = "DL200 BAT"

        For bytRetransCount = 1 To 1
            strRespRecv = vbNullString

            Call sub_RxTxImg(False)

            If (MCO_FunboolEnvRecDado(bytRetransCount, strComando, strRespRecv, shrWaitRespType, False, 200)) = False Then
                ' erro
                MsgBox("Erro Enviar comando Ler volts Bateria!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Function
            Else
                If Mid(strRespRecv, 1, 5) = "DL200" Then
                    Dim strArrayIPs() As String
                    Dim strArrayIPsVolts() As String
                    Dim intVoltMainCo As Integer
                    Dim intVoltMainDec As Integer
                    ' The text after "=" is split at "." into whole and fractional digits, each
                    ' converted to Integer implicitly. For "DL200 BAT=12.5" the parts are 12 and
                    ' 5; one fractional digit is still divided by 100, giving 12.05.
                    strArrayIPs = strRespRecv.Split("=")
                    strArrayIPsVolts = strArrayIPs(1).Split(".")
                    intVoltMainCo = strArrayIPsVolts(0)
                    intVoltMainDec = strArrayIPsVolts(1)
                    Dim bytTipo As Integer = 0
                    ' The divisor is set by the digit count after the point: "12.34" gives
                    ' 12 + 34 / 100, "12.050" gives 12 + 50 / 1000, whatever the culture.
                    If strArrayIPsVolts(1).Length < 3 Then
                        bytTipo = 100
                    Else
                        bytTipo = 1000
                    End If
                    ' The / operator divides in floating point, so the fraction survives before
                    ' the sum is narrowed to Single.
                    FunsngSendCmdLerVoltsBateria = CSng(intVoltMainCo + intVoltMainDec / bytTipo)
                    Exit For
                Else
                    If (bytRetransCount > gbytNumRetrans) Then
                        MsgBox("Erro Enviar comando Stop captura!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit For
                    End If
                End If
            End If

        Next

        ' The same index is passed again, so the bar does not move past the first step here.
        Call sub_UpdatePrgBar(lngVarInd, False)

        System.Windows.Forms.Application.UseWaitCursor = False

    End Function
    ''' <summary>
    ''' Overwrites IP and Mask in the first WED701_Comm row only; if the table has no rows, nothing
    ''' is inserted and the values are not stored.
    ''' </summary>
    Public Sub Sub_SaveIPtoDB(ByVal pstrIP As String, ByVal pstrMask As String)
        Dim strSQL As String
        Dim rst As DAO.Recordset

        strSQL = "SELECT * FROM WED701_Comm ;"
        rst = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rst.EOF Then
            rst.Edit()
            rst.Fields("IP").Value = pstrIP
            rst.Fields("Mask").Value = pstrMask
            rst.Update()
        End If
        rst.Close()
    End Sub
End Module
