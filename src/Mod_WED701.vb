' Handles a device's IP settings, command exchanges and file upload over a DAO database and a TCP
' connection. Sub_GeIPfromDB and Sub_SaveIPtoDB read and write the IP and mask in the first row of
' WED701_Comm through gdbTrab. The command functions send text such as "DL200 STATUS", "DL200
' CAPTURE<n>", "DL200 STOP<n>", "DL200 GET TIME" and "DL200 BAT" through MCO_FunboolEnvRecDado and
' parse the text replies; on failure they show a message box, close frmPrgBar and clear the wait
' cursor. FunBlnWED701GetUploadFile reads networkStream directly and appends each chunk to
' gstrArquivoWED701. Option Compare Text makes every string = comparison below case-insensitive,
' including the reply matches.
Option Compare Text
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Net.Sockets
Imports System.Management
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports DAO
Imports System.Text.RegularExpressions
Module Mod_WED701


#Region "WED701 - Variaveis"
    ''' <summary>
    ''' One file entry with its name, path and size; gstructBaixarTodosArquivos is an array of
    ''' these.
    ''' </summary>
    Public Structure DadosArquivosWED701
        Dim Nome As String
        Dim Caminho As String
        Dim slngTamanho As Long
    End Structure

    ''' <summary>
    ''' Filled by FunBln_WED701_MonitStatus with the status reply split on commas, one element per
    ''' field in reply order.
    ''' </summary>
    Public gstrArrayStatus() As String
    '
    Public gstructBaixarTodosArquivos() As DadosArquivosWED701
    '
    Public gblnBaixarArquivoWED701 As Boolean = False
    '
    Public gblnWED701CmdDir As Boolean = False
    '
    Public gstrArquivoWED701 As String = ""
    '
    Public glngNumFramesWED701BaixarArquivo As Long = 0
    '
    Public gstrWED701BufferDwlFile As String = ""
    '
    Public gstrIPAddress As String = ""
    Public gstrMask As String = ""
    Public gstrGateway As String = ""
    Public gstrMac As String = ""
    '
    Private _gProIntIndexArquivo As Integer

    Public gintAjusteTCPWED701 As Integer = 100
    '
    '
    Public Property MWED701_ProIntIndexArquivo As Integer
        Get
            Return _gProIntIndexArquivo
        End Get
        Set(ByVal value As Integer)
            _gProIntIndexArquivo = value
        End Set
    End Property
#End Region

#Region "WED701 - Constantes"


#End Region

#Region "WED701 - Funcoes IP"
    ''' <summary>
    ''' Reads only the first row of WED701_Comm from gdbTrab, which must already be open. Each ByRef
    ''' parameter is overwritten only when its column is not null, so with an empty table or a null
    ''' column the caller's value is left as it was.
    ''' </summary>
    Public Sub Sub_GeIPfromDB(ByRef pstrIP As String, ByRef pstrMask As String)

        Dim _rs As DAO.Recordset
        '
        Dim _strSQL As String = "SELECT * FROM WED701_Comm ;"
        Dim _strSQLQuery As String = ""

        Dim _strDummy As String = ""
        '
        '
        _rs = gdbTrab.OpenRecordset(_strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If _rs.EOF <> True Then
            'Preencher as variaveis

            If Not _rs.Fields("IP").Value Is System.DBNull.Value Then
                pstrIP = CStr(_rs.Fields("IP").Value)
                '
            End If

            If Not _rs.Fields("Mask").Value Is System.DBNull.Value Then
                pstrMask = CStr(_rs.Fields("Mask").Value)
                '
            End If


        End If
        ' Reached whether or not a row was found, so the recordset is closed on both paths.
        _rs.Close()


    End Sub
#End Region

#Region "WED701 - Funcoes com dados"

    ''' <summary>
    ''' Sends "DL200 STATUS" up to gbytNumRetrans + 1 times and returns True only when a non-empty
    ''' reply arrives; that reply is split into gstrArrayStatus. A failed exchange ends the loop at
    ''' once, so only empty replies lead to another attempt.
    ''' </summary>
    Public Function FunBln_WED701_MonitStatus() As Boolean

        Dim _bytIDEquip As Integer = 0
        Dim _strNome As String = ""
        '
        'Pegar ID e nome
        Sub_GetIDandNomeEqui(_bytIDEquip, _strNome)

        FunBln_WED701_MonitStatus = False
        '
        'Variaveis para enviar o comando:
        Dim _bytLoopRetrans As Integer = 1
        Dim i As Integer = 0
        '
        Dim _shrtTempoTimeOut As Int16 = 0 'em centesimos de segundo
        '
        _shrtTempoTimeOut = 300
        '
        Dim _strBufferString As String = ""
        Dim _strTXCMD As String = "DL200 STATUS"
        '
        For _bytLoopRetrans = 1 To (gbytNumRetrans + 1)

            ' Cleared before each attempt so an earlier attempt's reply cannot be read as this
            ' one's.
            _strBufferString = Nothing
            '
            sub_RxTxImg(False)

            If Not MCO_FunboolEnvRecDado(CByte(_bytLoopRetrans), _strTXCMD, _strBufferString, _shrtTempoTimeOut, False, 50) Then
                MsgBox("Erro comunicação!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                frmPrgBar.Close()
                Application.UseWaitCursor = False
                Exit For
            Else
                If _strBufferString <> "" Then
                    gstrArrayStatus = _strBufferString.Split(CChar(","))
                    'Deu tudo Certo!

                    FunBln_WED701_MonitStatus = True
                    '
                    Exit For


                Else
                    ' True only on the final pass; for example with gbytNumRetrans = 2 the passes
                    ' are 1, 2 and 3, and only pass 3 closes the progress form after an empty
                    ' reply.
                    If _bytLoopRetrans > gbytNumRetrans Then
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                    End If
                End If
            End If
        Next _bytLoopRetrans


    End Function

    ''' <summary>
    ''' Receives an uploaded file from networkStream, one Read at a time, and appends each chunk to
    ''' gstrArquivoWED701. The first chunk decides whether every chunk is transformed. True is
    ''' returned only from the handler when Err.Number is 57 and gblnBaixarArquivoWED701 is set;
    ''' every other path returns the default False.
    ''' </summary>
    Public Function FunBlnWED701GetUploadFile() As Boolean

        Try
            Const _lngMaxSize As Integer = 1024
            '
            Dim _lngKb As Long = 0
            '

            tcpClient.ReceiveBufferSize = 1024
            ' With this 2000 ms timeout a Read that gets no data for 2 seconds throws, and the
            ' transfer then ends in the Catch below.
            tcpClient.ReceiveTimeout = 2000

            Dim _intClientAvail As Integer = tcpClient.Available
            ' VB array bounds are inclusive, so this buffer holds 1025 bytes and each Read can
            ' return up to 1025.
            Dim _bytArrdados(_lngMaxSize) As Byte
            Dim _strHextext As New StringBuilder()
            Dim _intBytesLidos As Integer = 0
            'Tempo em centesimos de segundo
            Dim _shrtCount As Short = 0
            '
            Dim _strDummy As String = ""
            Dim _lngNumFrames As Long = 0
            Dim _blnDesempacotar As Boolean = False
            'Verifica se pode ler o stream
            If networkStream.CanRead Then

                Do

                    'Le os dados
                    Do

                        ' The inner Do always runs its body once, so each outer pass starts with a
                        ' blocking read, and every read that brings data resets this counter. Empty
                        ' reads (a closed connection) end the loop after 30 passes.
                        _intBytesLidos = networkStream.Read(_bytArrdados, 0, _bytArrdados.Length)
                        If _intBytesLidos > 0 Then _shrtCount = 0
                        ' Decoding here and the later WriteAllText both use Encoding.Default, and
                        ' only the first _intBytesLidos bytes are taken, so stale bytes from a
                        ' longer earlier Read are not written.
                        _strDummy = System.Text.Encoding.Default.GetString(_bytArrdados, 0, _intBytesLidos)
                        '
                        _lngNumFrames = _lngNumFrames + 1

                        'Recebeu o primeiro frame, buscar se tem compressao e se tem também o tamanho do arquivo
                        If _lngNumFrames = 1 Then
                            ' Mid is 1-based: character 9 of the first frame is the flag. With
                            ' "E", characters 1 to 10 stay as received and the rest are
                            ' transformed; each code has 10 subtracted, then is XORed with &H33,
                            ' for example code 75 gives 65, then 65 Xor 51 = 114.
                            If (Mid(_strDummy, 9, 1) = "E") Then

                                _blnDesempacotar = True
                                For k As Integer = 11 To _strDummy.Length
                                    Dim _bytDummy As Integer = Asc(Mid(_strDummy, k, 1)) - 10
                                    _bytDummy = _bytDummy Xor &H33
                                    Mid(_strDummy, k, 1) = Chr(_bytDummy)
                                Next
                            ElseIf (Mid(_strDummy, 9, 1) = "N") Then
                                _blnDesempacotar = False
                            Else
                                'Nao tem como obter o tamanho do arquivo, calcular no arquivo 
                                gstrWED701BufferDwlFile = _strDummy
                                Exit Try
                            End If

                        Else
                            ' _blnDesempacotar keeps the first frame's decision, so every later
                            ' frame is transformed from its first character or not at all.
                            If _blnDesempacotar Then
                                For i As Integer = 1 To _strDummy.Length
                                    Dim _bytDummy As Integer = Asc(Mid(_strDummy, i, 1)) - 10
                                    _bytDummy = _bytDummy Xor &H33
                                    Mid(_strDummy, i, 1) = Chr(_bytDummy)
                                Next
                            Else

                            End If

                        End If

                        'Salva em disco
                        My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, _strDummy, True, System.Text.Encoding.Default)

                        'Mostra as barrinhas.

                        Try
                            ' Counts Read calls, one per frame, and reports that count as
                            ' progress. Any exception from ReportProgress is ignored so progress
                            ' reporting cannot end the transfer.
                            _lngKb = _lngKb + 1
                            frmMain.bgwThread_Comm_Upload_WED701.ReportProgress(CInt(_lngKb))
                        Catch ex As Exception

                        End Try


                    Loop While networkStream.DataAvailable

                    ' A 100 ms pause between outer passes; the outer loop ends when _shrtCount
                    ' reaches 30.
                    Thread.Sleep(100)
                    _shrtCount = _shrtCount + 1

                Loop While _shrtCount < 30

            Else

            End If

        Catch ex As Exception
            ' Both the stream and the client are closed on any exception, so later commands need a
            ' new connection.
            networkStream.Close()
            tcpClient.Close()
            If Err.Number = 57 And gblnBaixarArquivoWED701 Then
                Return True
            Else
                FunBlnWED701GetUploadFile = False
                Debug.Print("Received NOT OK: {0}")
            End If
        End Try

    End Function
    'DL200 CAPTURE1
    Public Function FunBlnSendCmdIniciarRegra(ByVal pintRegra As Integer) As Boolean

        ' Sends "DL200 CAPTURE<n>"; with pintRegra = 1 it accepts "Start Log1 Append OK." or "Log1
        ' already it was initiated.", both case-insensitively, and returns True for either.
        FunBlnSendCmdIniciarRegra = False
        '
        'Variaveis para enviar o comando:
        Dim _bytLoopRetrans As Integer = 0
        Dim _shrtTempoTimeOut As Int16 = 0 'em centesimos de segundo
        '
        _shrtTempoTimeOut = 300
        '
        Application.UseWaitCursor = True

        Dim _strBufferString As String = ""
        Dim _strTXCMD As String = "DL200 CAPTURE" & pintRegra

        ' Runs once, so the counter is 1 and the error branch below runs only when gbytNumRetrans
        ' is below 1. Otherwise an unexpected reply returns False with no message.
        For _bytLoopRetrans = 1 To 1

            _strBufferString = Nothing

            sub_RxTxImg(False)
            If Not MCO_FunboolEnvRecDado(CByte(_bytLoopRetrans), _strTXCMD, _strBufferString, _shrtTempoTimeOut, False, 4000) Then
                MsgBox("Erro Enviar comando Iniciar captura!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                frmPrgBar.Close()

                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            Else


                If _strBufferString = "Start Log" & pintRegra & " Append OK." Then

                    FunBlnSendCmdIniciarRegra = True
                    Exit For


                ElseIf _strBufferString = "Log" & pintRegra & " already it was initiated." Then
                    FunBlnSendCmdIniciarRegra = True
                    Exit For

                Else
                    If _bytLoopRetrans > gbytNumRetrans Then
                        MsgBox("Erro Enviar comando Iniciar captura!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            End If
        Next _bytLoopRetrans

        ' Reached on success and on an unexpected reply without the error branch; the failure
        ' exits return earlier after clearing the cursor themselves.
        Application.UseWaitCursor = False

    End Function
    'DL200 CAPTURE1


    Public Function FunBlnSendCmdPararRegra(ByVal pintRegra As Integer) As Boolean

        ' Sends "DL200 STOP<n>" once and returns True only for the reply "Stop Log<n> OK.", for
        ' example "Stop Log2 OK." when pintRegra is 2.
        FunBlnSendCmdPararRegra = False
        '
        'Variaveis para enviar o comando:
        Dim _shrtTempoTimeOut As Int16 = 0 'em centesimos de segundo
        '
        _shrtTempoTimeOut = 300
        '
        Dim _strBufferString As String = ""
        Dim _strTXCMD As String = "DL200 STOP" & pintRegra
        Dim _bytLoopRetrans As Integer = 0

        Application.UseWaitCursor = True
        For _bytLoopRetrans = 1 To 1

            _strBufferString = Nothing

            sub_RxTxImg(False)

            If Not MCO_FunboolEnvRecDado(CByte(_bytLoopRetrans), _strTXCMD, _strBufferString, _shrtTempoTimeOut, False, 1000) Then
                MsgBox("Erro Enviar comando Stop captura!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                frmPrgBar.Close()

                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            Else

                If _strBufferString = "Stop Log" & pintRegra & " OK." Then
                    FunBlnSendCmdPararRegra = True
                    Exit For


                Else
                    ' As in the capture command, with one pass this branch runs only when
                    ' gbytNumRetrans is below 1; unlike it, control continues to the cursor reset
                    ' below.
                    If _bytLoopRetrans > gbytNumRetrans Then
                        MsgBox("Erro Enviar comando Stop captura!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()

                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                    End If
                End If
            End If
        Next _bytLoopRetrans
        Application.UseWaitCursor = False
    End Function

    Public Function FunblnSendCmdLerRelogio(ByRef pstrDataHora As String) As Boolean

        ' Sends "DL200 GET TIME" once. A reply starting with "DL200" is split on "=", and fields 1
        ' and 2 are joined as "Time: <field1> <field2>" into pstrDataHora; a reply "DL200 T=a=b"
        ' gives "Time: a b".
        FunblnSendCmdLerRelogio = False
        '
        'Variaveis para enviar o comando:
        Dim _shrtTempoTimeOut As Int16 = 0 'em centesimos de segundo
        '
        _shrtTempoTimeOut = 300
        '
        Dim _strBufferString As String = ""
        Dim _strTXCMD As String = "DL200 GET TIME"
        Dim _bytLoopRetrans As Integer = 0

        For _bytLoopRetrans = 1 To 1

            _strBufferString = Nothing

            sub_RxTxImg(False)

            If Not MCO_FunboolEnvRecDado(CByte(_bytLoopRetrans), _strTXCMD, _strBufferString, _shrtTempoTimeOut, False, 100) Then
                MsgBox("Erro Enviar comando Ler Data/Hora!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                frmPrgBar.Close()

                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            Else


                If Mid(_strBufferString, 1, 5) = "DL200" Then
                    ' A reply with fewer than two "=" signs raises IndexOutOfRangeException, which
                    ' this function does not catch.
                    Dim _strArrayResult() As String = _strBufferString.Split(CChar("="))
                    pstrDataHora = "Time: " & _strArrayResult(1) & " " & _strArrayResult(2)
                    FunblnSendCmdLerRelogio = True
                    Exit For
                Else
                    If _bytLoopRetrans > gbytNumRetrans Then
                        MsgBox("Erro Enviar comando Data/Hora!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                    End If
                End If
            End If
        Next _bytLoopRetrans
        Application.UseWaitCursor = False
    End Function


    Public Function FunStrSendCmdSyncRelogio(ByRef pstrDataHora As String) As String

        ' Sends the caller's string unchanged as the command and returns the reply formatted as in
        ' FunblnSendCmdLerRelogio, or "" when the exchange fails or the reply does not start with
        ' "DL200". pstrDataHora itself is not changed.
        FunStrSendCmdSyncRelogio = ""
        ' Variaveis para enviar o comando:
        Dim _shrtTempoTimeOut As Int16 = 0 'em centesimos de segundo
        '
        _shrtTempoTimeOut = 300
        '
        Dim _strBufferString As String = ""
        Dim _strTXCMD As String = pstrDataHora
        Dim _bytLoopRetrans As Integer = 0

        For _bytLoopRetrans = 1 To 1

            _strBufferString = Nothing

            sub_RxTxImg(False)

            If Not MCO_FunboolEnvRecDado(CByte(_bytLoopRetrans), _strTXCMD, _strBufferString, _shrtTempoTimeOut, False, 100) Then
                MsgBox("Erro Enviar comando Sync Data/Hora!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                frmPrgBar.Close()

                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            Else
                If Mid(_strBufferString, 1, 5) = "DL200" Then
                    ' The same parsing as the clock read, so the reply also needs at least two "="
                    ' signs.
                    Dim _strArrayResult() As String = _strBufferString.Split(CChar("="))
                    FunStrSendCmdSyncRelogio = "Time: " & _strArrayResult(1) & " " & _strArrayResult(2)
                    Exit For
                Else
                    If _bytLoopRetrans > gbytNumRetrans Then
                        MsgBox("Erro Enviar comando Sync Data/Hora!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                    End If
                End If
            End If
        Next _bytLoopRetrans
        Application.UseWaitCursor = False
    End Function

    '
    Public Function FunsngSendCmdLerVoltsBateria() As Single

        ' Shows and prepares the progress form before sending "DL200 BAT", then returns the
        ' voltage parsed from the reply.
        frmPrgBar.Show()
        sub_EnableImg(False)

        '
        sub_UpdatePrgBar(0, False)
        sub_SettingPartProg(4, 2)
        frmPrgBar.lblStatus.Text = "Enviando comando: Voltagem bateria."
        '
        '
        Dim _lngCount As Long = 0
        '
        _lngCount = _lngCount + 1
        sub_UpdatePrgBar(CInt(_lngCount), False)
        '
        Application.UseWaitCursor = True

        ' -1 is the result whenever no reply starting with "DL200" is parsed, including a failed
        ' exchange.
        FunsngSendCmdLerVoltsBateria = -1
        'Variaveis para enviar o comando:
        Dim _shrtTempoTimeOut As Int16 = 0 'em centesimos de segundo
        '
        _shrtTempoTimeOut = 300
        '
        Dim _strBufferString As String = ""
        Dim _strTXCMD As String = "DL200 BAT"

        For _bytLoopRetrans As Integer = 1 To 1

            _strBufferString = Nothing

            sub_RxTxImg(False)

            If Not MCO_FunboolEnvRecDado(CByte(_bytLoopRetrans), _strTXCMD, _strBufferString, _shrtTempoTimeOut, False, 200) Then
                MsgBox("Erro Enviar comando Ler volts Bateria!" _
                         , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                frmPrgBar.Close()

                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function

            Else
                If Mid(_strBufferString, 1, 5) = "DL200" Then
                    ' For the reply "DL200 BAT=12.34" the text after "=" is "12.34", which splits
                    ' on "." into 12 and 34. A value with no "." has no element 1 and raises an
                    ' exception here.
                    Dim _strArrayResult() As String = _strBufferString.Split(CChar("="))
                    Dim _strArrayDec() As String = _strArrayResult(1).Split(CChar("."))

                    Dim _intInteiro As Integer = CInt(_strArrayDec(0))
                    Dim _intDecimal As Integer = CInt(_strArrayDec(1))
                    Dim _intMultiplicador As Integer = 0
                    ' The test uses the digit count of the fractional part. "12.34" has two
                    ' digits, so its fraction is divided by 100. "12.345" and "12.050" have
                    ' three, so their fractions are divided by 1000.
                    If _strArrayDec(1).Length < 3 Then
                        _intMultiplicador = 100
                    Else
                        _intMultiplicador = 1000
                    End If
                    ' The value is built from the integer and fractional parts, so it does not
                    ' depend on the culture's decimal separator.
                    FunsngSendCmdLerVoltsBateria = CSng(_intInteiro + _intDecimal / _intMultiplicador)
                    Exit For

                Else
                    If _bytLoopRetrans > gbytNumRetrans Then
                        MsgBox("Erro Enviar comando Stop captura!" _
                     , MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()

                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                    End If
                End If
            End If
        Next _bytLoopRetrans

        '
        '
        sub_UpdatePrgBar(CInt(_lngCount), False)
        Application.UseWaitCursor = False
        '
    End Function

    ''' <summary>
    ''' Writes the IP and mask into the first row of WED701_Comm only. If the table has no rows,
    ''' nothing is added and the values are not stored.
    ''' </summary>
    Public Sub Sub_SaveIPtoDB(ByVal pstrIP As String, ByVal pstrMask As String)
        Dim _rs As DAO.Recordset
        '
        Dim _strSQL As String = "SELECT * FROM WED701_Comm ;"
        Dim _strSQLQuery As String = ""

        Dim _strDummy As String = ""

        _rs = gdbTrab.OpenRecordset(_strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not _rs.EOF Then
            _rs.Edit()
            _rs.Fields("IP").Value = pstrIP
            _rs.Fields("Mask").Value = pstrMask


            ' Update commits the Edit begun above; without it the changed fields would be
            ' discarded on Close.
            _rs.Update()

        End If
        _rs.Close()

    End Sub

#End Region

End Module
