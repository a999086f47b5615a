' Sets up the working database for a chosen device and exchanges request and reply buffers with
' that device over a serial port or a TCP connection. Sub_IniciaNovaConfiguracao reads the device
' identity from gArrayScan(1) and finds its row in gdbConst. It writes that row into the working
' database, then builds or copies the per-device tables and the screen tables before showing
' frmMain. MCO_FunboolEnvRecDado sends a buffer and then calls MCO_FunboolRecebeDado, which reads
' through MCO_FunStrBufferEntrada when gbytTipoConexao is below 2 and through MCO_fun0PegaDadoTCP
' otherwise. Global flags such as gblnComeFromFindId, gblnStopLooking, gblnWED701CmdDir and
' gblnBaixarArquivoWED701 change the timeouts and read modes between calls.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Module Mod_Comm

	''' <summary>
	''' DoRead asks BeginRead for this many bytes into readBuffer, so readBuffer must hold at least
	''' 255 bytes.
	''' </summary>
	Private Const READ_BUFFER_SIZE As Integer = 255


	''' <summary>
	''' Does nothing when gArrayScan(1) is empty; otherwise it finishes with the main form shown and
	''' menus enabled for the configured device.
	''' </summary>
	Public Sub Sub_IniciaNovaConfiguracao()

Dim strSql1 As String = ""
Dim strNomeEqui As String = ""
Dim strDisplayEqui As String = ""
Dim intVersaoEqui As Integer = 0

Dim rst1, rst2 As DAO.Recordset
Dim sSql As String = ""

	If gArrayScan(1).Length > 0 Then
		gstrEquip = gArrayScan(1)
		' With gArrayScan(1) = "ABC/V3" the split gives {"ABC", "V3"}, so the name is "ABC" and
		' the version is the "3" at index 1 of the last segment.
		Dim aEquip() As String = gArrayScan(1).Split("/")
		' versão será a posição de X+1 do [ 10-02-11 ]
		intVersaoEqui = CShort(aEquip(aEquip.GetUpperBound(0)).Substring(1, 1))
		' Single quotes in the name are doubled for the SQL literal. A matching row must exist,
		' because its fields are read straight away without an EOF check.
		strSql1 = "SELECT * FROM Equipamento WHERE Nome = '" & Replace(aEquip(0).ToString, "'", "''") & "' AND Versao = " & intVersaoEqui & " ; "
		rst1 = gdbConst.OpenRecordset(strSql1, DAO.RecordsetTypeEnum.dbOpenDynaset)
		strNomeEqui = rst1.Fields("Nome").Value
		strDisplayEqui = rst1.Fields("Descricao").Value

		'população da tabela equipamento
		rst2 = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

		' Only the current first row is deleted before the new row is added, so the table ends
		' with a single row with EqIndex 1 only if it held at most one row to begin with.
		If Not rst2.EOF Then
			rst2.Delete()
		End If
		rst2.AddNew()
		rst2.Fields("EqIndex").Value = 1
		rst2.Fields("EqId").Value = rst1.Fields("Id").Value
		rst2.Fields("Nome").Value = rst1.Fields("Nome").Value
		rst2.Fields("Descricao").Value = rst1.Fields("Descricao").Value
		rst2.Fields("Versao").Value = rst1.Fields("Versao").Value
		rst2.Update()
		rst2.Close()
		rst1.Close()

		' Id and name are read back from the working copy; if the table is empty, shtEquipId stays
		' 0 and the name stays Nothing.
		strNomeEqui = Nothing
		rst2 = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
		Dim shtEquipId As Short
		If Not rst2.EOF Then
			shtEquipId = rst2.Fields("EqId").Value
			strNomeEqui = rst2.Fields("Nome").Value.ToString
		End If
		rst2.Close()

		frmMain.Text = "Equipamento - [" & strNomeEqui & "]"

		Dim shtQtdeAnalogIn As Short
		Dim shtQtdeAlarmesCh As Short
		Dim strTabConfigIO As String
		Dim strTabAlarm As String
		Dim strTabModbus As String
		Dim strTabLIN As String

		' população das tabelas

		'título do registro
		sSql = "SELECT * FROM Equipamento WHERE Id = " & shtEquipId & ";"
		' If no row matches, both counts stay 0 and the row-building loops below run zero times.
		rst1 = gdbConst.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
		If Not rst1.EOF Then
			shtQtdeAnalogIn = rst1.Fields("QtdeAnaEntradas").Value
			shtQtdeAlarmesCh = rst1.Fields("QtdeAlarmesCanal").Value
		End If
		rst1.Close()

		Dim shtn As Short, shtn0 As Object

		' Each Id picks the tables it needs; an Id with no Case gets no device tables but still
		' gets the two screen tables below.
		Select Case shtEquipId
			' Ids that build Config and Alarm row by row instead of copying them. For example, 4
			' inputs with 2 alarms each give 4 Config rows and 8 Alarm rows: (1,1), (1,2), (2,1) …
			' (4,2).
			Case 1, 2, 5, 6, 26
				strTabConfigIO = strNomeEqui & "_Config"
				strTabAlarm = strNomeEqui & "_Alarm"
				strTabModbus = strNomeEqui & "_Modbus"

				' The table is emptied first so that the loop below leaves exactly one row per
				' input channel.
				sSql = "DELETE * FROM [" & strTabConfigIO & "] ;"
				gdbTrab.Execute(sSql)

				Dim rstConfigIO As DAO.Recordset
				Dim rstAlarmConfig As DAO.Recordset
				Dim er As Exception

				Try
					rstConfigIO = gdbTrab.OpenRecordset(strTabConfigIO, DAO.RecordsetTypeEnum.dbOpenDynaset)
				Catch ex As Exception
					er = ex
				End Try

				For shtn = 1 To shtQtdeAnalogIn
					rstConfigIO.AddNew()
					rstConfigIO.Fields("IndexCanal").Value = shtn
					rstConfigIO.Update()
				Next shtn
				rstConfigIO.Close()

				sSql = "DELETE * FROM [" & strTabAlarm & "] ;"
				gdbTrab.Execute(sSql)
				rstAlarmConfig = gdbTrab.OpenRecordset(strTabAlarm, DAO.RecordsetTypeEnum.dbOpenDynaset)

				For shtn = 1 To shtQtdeAnalogIn
					For shtn0 = 1 To shtQtdeAlarmesCh
						rstAlarmConfig.AddNew()
						rstAlarmConfig.Fields("IndexCanal").Value = shtn
						rstAlarmConfig.Fields("Alarme").Value = shtn0
						rstAlarmConfig.Update()
					Next shtn0
				Next shtn
				rstAlarmConfig.Close()

				' Copies the table of the same name from gdbConst into Trab.mdb under
				' gstrAppPathDB.
				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)

			' The Modbus table is copied before the Config table.
			Case 4
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"
				' primeiro - tabela modbus
				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)

				' segundo - tabela Config
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

			' Adds a third table, with the _LIN suffix, to the usual Modbus and Config pair.
			Case 10
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"
				strTabLIN = strNomeEqui & "_LIN"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)
				Call ModSub_CopiaTabela(strTabLIN, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabLIN)

			Case 11
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

			Case 12, 13, 14, 15
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

			Case 19, 34
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

			Case 21
				' For this Id the communication table carries the _Comm suffix, though it is held
				' in strTabModbus.
				strTabModbus = strNomeEqui & "_Comm"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

				' Rules 1 to 4 of the copied Config get today as the start date, now as the start time,
				' now plus 5 hours as the end time and that time's date as the end date. The Config
				' copy above must run first.
				Dim tsIni As TimeSpan = New TimeSpan(5, 0, 0)

				' At 22:30, for example, a rule gets today as its start date, 22:30 as its start
				' time, 03:30 as its end time and tomorrow as its end date. Now is read separately
				' for each field, so the times can differ slightly.
				For shtn = 1 To 4
					sSql = "SELECT * FROM " & strNomeEqui & "_Config" & " WHERE Regra = " & shtn & " ;"
					rst1 = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
					If Not rst1.EOF Then
						rst1.Edit()
						rst1.Fields("Data_Inicial").Value = System.DateTime.Today()
						rst1.Fields("Hora_Inicial").Value = Now
						rst1.Fields("Data_Final").Value = (Now + tsIni).Date
						rst1.Fields("Hora_Final").Value = Now + tsIni
						rst1.Update()
					End If
					rst1.Close()
				Next shtn

			Case 22, 40
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

			Case 24, 25
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

			Case 27
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

			Case 30
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

			Case 31
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)

			Case 36, 37, 38, 39, 41, 42
				strTabModbus = strNomeEqui & "_Modbus"
				strTabConfigIO = strNomeEqui & "_Config"

				Call ModSub_CopiaTabela(strTabModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbus)
				Call ModSub_CopiaTabela(strTabConfigIO, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigIO)
		End Select

		' por último, trabalhar com as telas
		For shtn = 1 To 2
			Dim strTabTelas As String = ""
			If shtn = 1 Then
				strTabTelas = "TelaControleDef"
			Else
				strTabTelas = "TelasDef"
			End If
			' TelaControleDef is copied on the first pass and TelasDef on the second, for every
			' device Id.
			Call ModSub_CopiaTabela(strTabTelas, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabTelas)
		Next shtn

		'necessário para habilitar as senhas para o equipamento configurado corretamente
		frmMain.stBarLblEquip.Text = strNomeEqui
		' The title is reset to the untitled name, because the configuration has not yet been
		' saved to a file.
		frmMain.stBarTitle.Text = gcstDNUntitled
		frmMain.Sub_EnableMenusStart(True)
		' indica o arquivo está aberto, e existe então
		gobjFileStatus.FileOpened = True
		gintFlagControl = 0

		Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao)

		frmMain.Show()

	End If

End Sub

	''' <summary>
	''' Returns the analog input count of the device with this Id in gdbConst, or 0 when no row
	''' matches.
	''' </summary>
	Public Function MCO_FunInt_GetTotalInput(ByVal pintID As Integer) As Integer
		Dim strSQL As String = "SELECT * FROM Equipamento WHERE Id = " & pintID & ";"
		Dim rst As DAO.Recordset = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
		If Not rst.EOF Then
			MCO_FunInt_GetTotalInput = rst.Fields("QtdeAnaEntradas").Value
		Else
			MCO_FunInt_GetTotalInput = 0
		End If
		rst.Close()
	End Function

	''' Obtém dados do port de comunicação e coloca na string pasada em pstrBufferIn
	''' Altera para considerar a velocidade de comunicação na hora de calcular o timeOut

	Public Function MCO_FunboolEnvRecDado(ByVal pbytIteration As Byte, ByVal pstrBufferOut As String, ByRef pstrBufferIn As String, ByVal pintMinlen As Short, Optional ByVal pblnCheckOnline As Boolean = False, Optional ByRef plngAditionalTimeOut As Integer = 0) As Boolean
		' Retorno do Função SCI conectada a um canal
		'00 retorno de Erro
		'E0 Equipamento entrou fora do modo configuração
		'Caracter desconhecido o bufferOut não é reconhecido pelo equipamento

		pstrBufferIn = vbNullString

		' If the send fails, no read is attempted and pstrBufferIn stays empty.
		If Not MCO_FunboolEnviaDado(pstrBufferOut) Then
			' esta funcao tenta 10 vezes enviar os dados
			MCO_FunboolEnvRecDado = False
			Exit Function
		End If

		' A positive pintMinlen sets how many bytes to wait for; zero or a negative value uses
		' gcstOLWUC401_Meter instead.
		If pintMinlen > 0 Then
			pstrBufferIn = vbNullString

			' The elapse value is (pbytIteration + 1) times the constant, so iteration 2 gives
			' three times the constant. plngAditionalTimeOut is passed through unchanged.
			If Not MCO_FunboolRecebeDado(pstrBufferIn, pintMinlen, (pbytIteration * gcstAsyncOLSendWUI211CorrPT100mAC7) + gcstAsyncOLSendWUI211CorrPT100mAC7, plngAditionalTimeOut) Then
				MCO_FunboolEnvRecDado = False
				Exit Function
			End If
		Else
			If Not MCO_FunboolRecebeDado(pstrBufferIn, gcstOLWUC401_Meter, (pbytIteration * gcstAsyncOLSendWUI211CorrPT100mAC7) + gcstAsyncOLSendWUI211CorrPT100mAC7, plngAditionalTimeOut) Then
				MCO_FunboolEnvRecDado = False
				Exit Function
			End If
		End If

		MCO_FunboolEnvRecDado = True

	End Function

	''' <summary>
	''' Short or empty replies come back in pstrBufferIn; on every path that completes, the return
	''' value is True.
	''' </summary>
	Public Function MCO_FunboolRecebeDado(ByRef pstrBufferIn As String, ByVal pintMinlen As Short, ByVal plngElapse As Integer, ByVal plngAddTimeOut As Integer) As Boolean
		Dim lngTimeout As Integer = glngTimeOutUser + plngAddTimeOut

		' Connection types 0 and 1 read from the serial port; any higher value reads over TCP.
		If gbytTipoConexao < 2 Then
			pstrBufferIn = MCO_FunStrBufferEntrada(pintMinlen, plngElapse, lngTimeout)
		Else

			Dim strTempString As String = MCO_fun0PegaDadoTCP(pintMinlen, plngElapse, lngTimeout, plngAddTimeOut)
			Dim intSizeString As Integer = Len(strTempString)

			Dim id As Integer = 0
			Dim strNome As String = ""
			Call Sub_GetIDandNomeEqui(id, strNome)

            ' Device 21 keeps the raw TCP reply while frmOnline is closed; every other case drops
            ' the first 6 characters.
            If id = 21 And MGE_CheckIsFormOpened("frmOnline") = False Then
                pstrBufferIn = strTempString
            Else
                ' A 10-character reply leaves its last 4 characters. A reply of 6 or fewer
                ' characters, or Nothing (Len gives 0), becomes an empty string.
                If intSizeString > 6 Then
                    pstrBufferIn = Right(strTempString, intSizeString - 6)  ' Corta o Pacote de Acesso
                Else
                    pstrBufferIn = vbNullString
                End If
            End If
		End If

		MCO_FunboolRecebeDado = True

	End Function

	''' <summary>
	''' Returns True only when the last two characters equal the CRC that MCO_Fun0GeraCRC computes
	''' over everything before them; the input needs at least 2 characters, since Left rejects a
	''' negative length.
	''' </summary>
	Public Function MCO_funbool_ComparaCRC(ByVal pstrString As String) As Boolean
		'
		' Compara o CRC da string pstrString com o CRC calculado no momento
		'

		If Right(pstrString, 2) = MCO_Fun0GeraCRC(Left(pstrString, Len(pstrString) - 2)) Then
			MCO_funbool_ComparaCRC = True
		Else
			MCO_funbool_ComparaCRC = False
		End If

	End Function

	''' <summary>
	''' Each call ends by closing the shared networkStream and tcpClient, so both must be reopened
	''' before the next exchange.
	''' </summary>
	Private Function MCO_fun0PegaDadoTCP(ByVal pintMinInBufferCount As Short, ByVal plngElapse As Integer, ByVal plngTimeOut As Integer, ByVal plngAddTimeOut As Integer) As String

		Dim omsg As String = ""

		Try

			Dim strReturnValue As String = ""

			tcpClient.ReceiveBufferSize = 512
			' From MCO_FunboolRecebeDado, plngTimeOut already includes plngAddTimeOut. With
			' glngTimeOutUser 1000 and an add of 200, the value is therefore 1400 plus the
			' constant.
			tcpClient.ReceiveTimeout = plngTimeOut + plngAddTimeOut + gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13

			Dim intBytesDisponiveis As Integer = tcpClient.Available
			Dim rcvBuf(512) As Byte
			Dim returndata As New System.Text.StringBuilder
			Dim n As Integer = 0 ' (at the beginning)

			' Leitura de comandos diretos da WED701
			If gblnWED701CmdDir Then

				If networkStream.CanRead Then
					Dim Linhas As Short = 0
					Dim lTotLinhas As Long = 0
					Do
						Linhas = 0
						n = networkStream.Read(rcvBuf, 0, rcvBuf.Length)
						strReturnValue = System.Text.Encoding.Default.GetString(rcvBuf, 0, n)

						lTotLinhas += 1

						omsg = omsg & strReturnValue
						System.Windows.Forms.Application.DoEvents()
						If Not networkStream.DataAvailable Then
							System.Threading.Thread.Sleep(gintAjusteTCPWED701)
							Linhas = Linhas + 1
							If Linhas >= 30 Then Exit Do
						End If
					Loop
				End If
			End If

			Dim rcvBuf1(512) As Byte
			Dim returndata1 As String = String.Empty
			Dim n1 As Integer = 0 ' (at the beginning)

			Try
				' This blocks until a message comes in from above!
				n1 = networkStream.Read(rcvBuf1, 0, rcvBuf1.Length)
			Catch ex As Exception
				networkStream.Close()
				tcpClient.Close()
				Return Nothing
			End Try

			' Convert the received bytes to text
			returndata1 = System.Text.Encoding.Default.GetString(rcvBuf1, 0, n1)
			networkStream.Close()
			tcpClient.Close()
			' Zero bytes read means the peer closed the connection, and the caller gets Nothing.
			If n1 > 0 Then
				Return returndata1
			Else
				Return Nothing
			End If

		Catch ex As Exception
			' Both objects are closed before deciding the result, so no path out of here leaves
			' the connection open.
			networkStream.Close()
			tcpClient.Close()

			' Leitura de arquivo da WED701
			If Err.Number = gcstAsyncOLSendWUI211CorrPT100mAC14 And gblnBaixarArquivoWED701 Then

				Dim blnArquivoWED701Ok As Boolean

				' In file-download mode the result is "OK" only if gstrArquivoWED701 contains
				' "File closed."; the progress bar is then set to the full frame count, and any
				' error while updating it is ignored.
				blnArquivoWED701Ok = Funbln_IsTextExist("File closed.", gstrArquivoWED701)

				If blnArquivoWED701Ok Then
					MCO_fun0PegaDadoTCP = "OK"

					Try
						frmMain.sbStatusBar_Panel3.Value = CInt(glngNumFramesWED701BaixarArquivo)
						sub_UpdatePrgBar(CInt(glngNumFramesWED701BaixarArquivo), False)
					Catch ex1 As Exception
					End Try
				Else
					Return Nothing
				End If
			Else
				If Err.Number = gcstAsyncOLSendWUI211CorrPT100mAC14 And gblnWED701CmdDir Then

					Return omsg

				Else
					Return Nothing
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Callback for BeginRead that starts a new read after each chunk, so reading goes on until the
	''' peer sends zero bytes or an exception is swallowed. The static sb builds up all received
	''' text for the life of the process.
	''' </summary>
	Private Sub DoRead(ByVal ar As IAsyncResult)
		Static sb As New System.Text.StringBuilder

		Try
			' End async read, which provides number of read bytes.
			Dim n As Integer = tcpClient.GetStream().EndRead(ar)

			' Do nothing if the other side has shutdown the connection.
			If n < 1 Then
				Return
			End If
			' Do something with the read data.
			Dim text As String = System.Text.Encoding.ASCII.GetString(readBuffer, 0, Math.Max(n - 2, 0))

			sb.AppendFormat("{0}", System.Text.Encoding.ASCII.GetString(readBuffer, 0, n))

			'Continue reading asynchronously.
			tcpClient.GetStream().BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf DoRead, Nothing)

		Catch ex As Exception
		End Try

	End Sub

	''' <summary>
	''' Waits until pintMinInBufferCount bytes are waiting or the timeout in milliseconds passes,
	''' then returns whatever is in the serial buffer, which may be an empty string.
	''' </summary>
	Private Function MCO_FunStrBufferEntrada(ByVal pintMinInBufferCount As Short, ByVal plngElapse As Integer, ByVal plngTimeOut As Integer) As String
		' Funcao que Espera leh ou timeout (whatever happen first)
		Dim lngTimer As Single
		Dim currentSecond As Integer

		Dim resultado As String = Nothing

		With SerialPort
			' Espera o numero de caracteres desejado chegar
			If .BytesToRead < pintMinInBufferCount Then
				' The bytes-per-second rate is baud/11. At 9600 baud and 10 bytes the timeout is
				' 10/872.7×1000 + 120 ≈ 131 ms; at 1200 baud it is 91.7 + 150 ≈ 242 ms. The flag
				' is cleared, so only this call uses the computed value.
				If gblnComeFromFindId Then
					' fazer cálculo para definir baseado na velocidade de comunicação o timeOut
					Dim bps As Double = CInt(gstrBaudRate) / 11 ' 11 bits por byte usando 1 stop bit e paridade
					' como o baudrate é bit por segundo, a tendência é que com um baudrate baixo leve mais tempo
					If gstrBaudRate = "1200" Then
						plngTimeOut = CInt(1 / bps * pintMinInBufferCount * 1000 + 150)
					Else
						plngTimeOut = CInt(1 / bps * pintMinInBufferCount * 1000 + 120)
					End If
					gblnComeFromFindId = False
				Else
					' Outside the find-Id path the wait is at least 60 ms.
					If plngTimeOut < 60 Then
						plngTimeOut = 60
					End If
				End If

				' Timer counts seconds since midnight as a Single, which is why the loop compares
				' against plngTimeOut / 1000.
				lngTimer = Microsoft.VisualBasic.Timer
				Dim timenow As Date = TimeOfDay

				currentSecond = Second(Now)

				Do Until ((.BytesToRead >= pintMinInBufferCount) Or ((Microsoft.VisualBasic.Timer - lngTimer) > plngTimeOut / 1000))
					' A stop request leaves at once and returns Nothing, skipping the buffer read.
					If gblnStopLooking Then Exit Function

					If (gintOnLineStatus And 8) = 8 Then
						If frmPrgBar.Visible Then
							' When the minute wraps, the difference goes negative (from second 58
							' to 02 it is -56), and the label keeps its last value.
							If Second(Now) - currentSecond > -1 Then frmPrgBar.lblTimer.Text = "Tempo: " & Second(Now) - currentSecond & " s"
							frmPrgBar.Refresh()
						End If
					End If

				Loop
			End If

			' Leh o conteudo do buffer serial
			Dim bytInBufferData(1024) As Byte
			Dim strMsg2 As String = String.Empty
			Dim intQtdeBytesRead As Integer

			' The fixed sleep runs whether or not the wait reached the minimum count, letting late
			' bytes arrive before the single read.
			System.Threading.Thread.Sleep(gcstAsyncOLSendSPLocal_WMP511)

			intQtdeBytesRead = 0
			' A read of up to 1025 bytes with a 200 ms limit; a failed read counts as zero bytes,
			' which gives an empty string.
			SerialPort.ReadTimeout = 200
			Try
				intQtdeBytesRead = SerialPort.Read(bytInBufferData, 0, bytInBufferData.Length)
			Catch ex As Exception
				intQtdeBytesRead = 0
			End Try
			' Convert the received bytes to text
			resultado = System.Text.Encoding.Default.GetString(bytInBufferData, 0, intQtdeBytesRead)
		End With

		Return resultado

	End Function

	''' <summary>
	''' Spins on objTimer.ElapsedTime until it passes plngDelayMS. StopTimer fills lngElapsed, which
	''' is passed back through pvarTotalTime only when the caller supplied an argument that is not
	''' Nothing.
	''' </summary>
	Public Sub MCO_Sub_Pausa(ByVal plngDelayMS As Integer, Optional ByRef pvarTotalTime As Object = Nothing)
		' Pause Loop and Allow Windows to do
		' others needed services
		Dim objTimer As Cls_Timer = New Cls_Timer
		Dim lngElapsed As Integer

		objTimer.StartTimer()
		While objTimer.ElapsedTime <= plngDelayMS
		End While
		objTimer.StopTimer(lngElapsed)
		' se for passado uma variável qualquer
		If Not IsNothing(pvarTotalTime) Then
			pvarTotalTime = lngElapsed
		End If
		objTimer = Nothing
	End Sub

End Module
