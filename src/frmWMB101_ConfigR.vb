' Loads, edits and saves the configuration of a WMB101 unit in a child window of frmMain, and
' queues Modbus commands to the unit while online. On construction the selection lists are first
' filled from Constante.mdb, then each setting is read by its mnemonic from the WMB101_Config
' table in Trab.mdb and mapped onto controls. FunBlnSalvarConfigDB_WMB101 does the reverse mapping
' and writes every setting back, both from the Exit button and from form validation. Signed values
' are stored as 16-bit two's-complement numbers held in a Single, and each decimal-point choice
' rescales the ranges of the related numeric boxes. The command buttons only append frames to the
' shared gAsyncCmmdSend array and do not send anything themselves.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports DAO.DBEngine
Imports System.Data.OleDb
''' <summary>
''' Most settings map to one WMB101_Config row whose mnemonic is fixed in the code. Each list combo
''' stores the position of its selected item, so that row order must match between the constant
''' tables and the stored values.
''' </summary>
Public Class frmWMB101_ConfigR
	''' <summary>
	''' These four control arrays each have two slots (0 and 1), but only slot 1 is ever assigned.
	''' Slot 0 stays Nothing, so any code that uses these arrays must index 1.
	''' </summary>
	Private fcmbCondAlarme(1) As ComboBox
	Private fUpDowHisterese(1) As NumericUpDown
	Private fUpDowTEspera(1) As NumericUpDown
	Private fUpDowSetPoint(1) As NumericUpDown
	Private foptFuncReleSaidaAlarme As New ArrayList
	''' <summary>
	''' Decimal-point index last applied to the input boxes. cmbPontoDecimal_SelectedIndexChanged
	''' compares against it to skip rescaling when the selection has not actually changed.
	''' </summary>
	Private fintEnPDecimal As Integer = 0
	''' <summary>
	''' Decimal-point index last applied to the output boxes. It plays the same role for
	''' cmbOutPontoDecimal_SelectedIndexChanged.
	''' </summary>
	Private fintOutPDecimal As Integer = 0
	
	Private Sub frmWMB101_ConfigR_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
	End Sub
	
	''' <summary>
	''' The order of steps matters here: the control arrays are wired, then the lists are filled,
	''' then stored values are applied.
	''' </summary>
	Public Sub New()
		
		' Esta chamada é exigida pelo Windows Form Designer.
		InitializeComponent()
		
		' Makes this form an MDI child of the default frmMain instance and ensures that parent
		' window is shown.
		MdiParent = frmMain
		frmMain.Show()
		
		' Only index 1 is wired. The load and save code reach the alarm combo and the hysteresis,
		' wait and set-point boxes through these slots.
		fcmbCondAlarme(1) = cmbAlarme1
		fUpDowHisterese(1) = nUpDowHisterese1
		fUpDowTEspera(1) = nUpDowTEspera1
		fUpDowSetPoint(1) = nUpDowSetPoint1
		
		' The lists must be filled before FunBlnUpdateControlsWMB101 runs, because that function
		' selects items by position. An index beyond the filled list throws, which makes it return
		' False and shows the message below. The Boolean result of the initialisation itself is
		' ignored here.
		Call FunBlnInicializaWMB101()
		If FunBlnUpdateControlsWMB101() = False Then MsgBox("Não foi possível carregar a configuração!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
	End Sub
	
	''' <summary>
	''' Refreshes only the mode label and the analog-output group from a status word. Unlike the
	''' load path, it leaves the optAuto and optManual options untouched.
	''' </summary>
	Public Sub Sub_AtualizaInfAutoManual(ByVal pintSTA As Integer)
		Dim bytAutoManual As Byte
		'Modifica as informações do modo de operação auto/servo/manual
		'Servo não é implementado no firm para o WMB101
		
		bytAutoManual = pintSTA And &H1
		If (bytAutoManual = 1) Then
			lblStatusAutoManual.Text = "Manual"
			gbAjustaSaidaAnalogica.Enabled = True
		ElseIf (bytAutoManual = 0) Then 
			lblStatusAutoManual.Text = "Automático"
			gbAjustaSaidaAnalogica.Enabled = False
		End If
	End Sub
	
	''' <summary>
	''' Fills the input-type, output-type, both decimal-point and alarm-condition combos from
	''' Constante.mdb through one OleDb connection and one command. Each list is cleared first, so
	''' calling this again does not duplicate items. On any exception the reader, connection and
	''' command are released and the error is shown.
	''' </summary>
	Private Function FunBlnInicializaWMB101() As Boolean
		Dim oleDBConstConnection As New System.Data.OleDb.OleDbConnection
		Dim oleDBConstCommand As New System.Data.OleDb.OleDbCommand
		Dim oleDBConstReader As System.Data.OleDb.OleDbDataReader = Nothing
		Try
			Dim strMnemonico As String
			Dim strSQLConst As String
			Dim strSQL As String
			Dim strLigacao As String
			Dim strId As String
			Dim oleDataAdapter As OleDbDataAdapter
			Dim oleDbCOnstState As System.Data.ConnectionState
			Dim strLanguage As String
			
			' The language-dependent suffix returned here is appended to "CondAlarme" further down
			' to choose which column supplies the alarm texts.
			strLanguage = GetStrings(392 + gintLanguage)
			
			strSQL = Nothing
			' Jet OLEDB provider on the Access file Constante.mdb, located in the application's
			' database folder held in gstrAppPathDB.
			oleDBConstConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
			'Abre conexão através de OleDbConnection
			oleDbCOnstState = oleDBConstConnection.State
			If (oleDBConstConnection.State = ConnectionState.Closed) Then
				oleDBConstConnection.Open()
			End If
			'Associa comando e conexão OleDbCommand
			oleDBConstCommand.Connection = oleDBConstConnection
			
			Dim bTypeEquip As Integer = 0
			Dim nameEquip2 As String = ""
			'Retorna o tipo de equipamento e nome definidos no arquivo carregado
			Sub_GetIDandNomeEqui(bTypeEquip, nameEquip2)
			' Ordering by Index makes each item's list position equal its table Index. The save
			' routine stores that position as TE0, and the range routines later look the row up
			' again with WHERE Index = position.
			strSQLConst = "SELECT * FROM [WMB101_TEntrada] ORDER BY Index ASC ;"
			oleDBConstCommand.CommandText = strSQLConst
			oleDBConstReader = oleDBConstCommand.ExecuteReader
			
			'TIPO ENTRADA
			cmbEnTipoSensor.Items.Clear()
			While oleDBConstReader.Read
				' A row whose Tipo is Null adds no item, so every later item moves up one position
				' relative to the table's Index.
				If IsDBNull(oleDBConstReader.Item("Tipo")) = False Then
					cmbEnTipoSensor.Items.Add(oleDBConstReader.Item("Tipo"))
				End If
			End While
			' Each reader is closed before the command runs its next query, because the connection
			' can hold only one open OleDb data reader at a time.
			oleDBConstReader.Close()
			
			'TIPO SAÍDA
			strSQLConst = "SELECT * FROM [WMB101_TSaida] ORDER BY Index ASC ;"
			oleDBConstCommand.CommandText = strSQLConst
			oleDBConstReader = oleDBConstCommand.ExecuteReader
			
			cmbOutTipoSensor.Items.Clear()
			While oleDBConstReader.Read
				If IsDBNull(oleDBConstReader.Item("Tipo")) = False Then
					cmbOutTipoSensor.Items.Add(oleDBConstReader.Item("Tipo"))
				End If
			End While
			oleDBConstReader.Close()
			
			
			'PONTO DECIMAL
			cmbEnPontoDecimal.Items.Clear()
			cmbOutPontoDecimal.Items.Clear()
			' Both decimal-point combos are filled from the same rows in the same order, so a
			' given index has the same meaning for input and output.
			strSQLConst = "SELECT * FROM Ponto_Decimal ; "
			oleDBConstCommand.CommandText = strSQLConst
			oleDBConstReader = oleDBConstCommand.ExecuteReader
			cmbEnPontoDecimal.Items.Clear()
			While oleDBConstReader.Read
				If IsDBNull(oleDBConstReader.Item("Formato")) = False Then
					cmbEnPontoDecimal.Items.Add(oleDBConstReader.Item("Formato"))
					cmbOutPontoDecimal.Items.Add(oleDBConstReader.Item("Formato"))
				End If
			End While
			oleDBConstReader.Close()
			
			'CONDICAO ALARMES
			strSQLConst = "SELECT * FROM CAlarme ; "
			oleDBConstCommand.CommandText = strSQLConst
			fcmbCondAlarme(1).Items.Clear()
			oleDBConstReader = oleDBConstCommand.ExecuteReader
			While oleDBConstReader.Read
				' Example: if the lookup returned the suffix X, the column read would be
				' CondAlarmeX. Rows that are Null in that column are skipped.
				If IsDBNull(oleDBConstReader.Item("CondAlarme" + strLanguage)) = False Then
					fcmbCondAlarme(1).Items.Add(oleDBConstReader.Item("CondAlarme" + strLanguage))
				End If
			End While
			oleDBConstReader.Close()
			
			'Fecha a conexão
			oleDBConstConnection.Close()
			' Releases the connection and command on the success path; the Catch block repeats
			' this on the failure path.
			oleDBConstConnection.Dispose()
			oleDBConstCommand.Dispose()
			
		Catch ex As Exception
			' The error is written to the debug output and also shown to the user below.
			Debug.Print("Erro: " & ex.Message)
			If oleDBConstReader IsNot Nothing Then oleDBConstReader.Close()
			oleDBConstConnection.Close()
			oleDBConstConnection.Dispose()
			oleDBConstCommand.Dispose()
			MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
		End Try
	End Function
	
	''' <summary>
	''' Reads each setting with its own query and turns the raw number into control state.
	''' Throughout, -1 from MDBFunSng_GetValueFromConfig is treated as "not stored" and replaced
	''' with a default. The function returns True unless an exception escapes to the outer Catch,
	''' for example from an out-of-range SelectedIndex. The inner Try blocks only protect direct
	''' NumericUpDown assignments.
	''' </summary>
	Public Function FunBlnUpdateControlsWMB101() As Boolean
		Dim strSQL As String
		Dim sngValor As Single
		
		Try
			FunBlnUpdateControlsWMB101 = True
			
			'TABELA DE CONFIGURAÇÃO
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'TE0' ;"
			' The Single result is narrowed to Integer when assigned to SelectedIndex. A stored
			' index larger than the list throws and aborts all remaining settings.
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor <> -1 Then
				cmbEnTipoSensor.SelectedIndex = sngValor
			Else
				cmbEnTipoSensor.SelectedIndex = 0
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'TIS' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor <> -1 Then
				cmbOutTipoSensor.SelectedIndex = sngValor
			Else
				cmbOutTipoSensor.SelectedIndex = 0
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'OFS' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If (sngValor <> -1) Then
				' Values above 32768 are decoded as negative 16-bit numbers. For example, 65036
				' becomes -1 * (65536 - 65036) = -500. Exactly 32768 is not converted and takes
				' the Try path.
				If sngValor > 32768 Then
					nUpDowEnOffSet.Value = -1 * (65536 - sngValor)
				Else
					' Setting a NumericUpDown Value outside its Minimum..Maximum throws
					' ArgumentOutOfRangeException, so an out-of-range stored value falls back to 0
					' here instead of stopping the load.
					Try
						nUpDowEnOffSet.Value = sngValor
					Catch exp As Exception
						nUpDowEnOffSet.Value = 0
					End Try
				End If
			Else
				nUpDowEnOffSet.Value = 0
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'PDCI' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor <> -1 Then
				' Changing SelectedIndex raises cmbPontoDecimal_SelectedIndexChanged before the
				' next line runs. With a stored index other than 0, the input ranges are therefore
				' rescaled during loading, and fintEnPDecimal is already set by that handler.
				cmbEnPontoDecimal.SelectedIndex = sngValor
				fintEnPDecimal = sngValor
			Else
				cmbEnPontoDecimal.SelectedIndex = 0
				fintEnPDecimal = 0
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'PDCO' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor <> -1 Then
				cmbOutPontoDecimal.SelectedIndex = sngValor
				fintOutPDecimal = sngValor
			Else
				cmbOutPontoDecimal.SelectedIndex = 0
				fintOutPDecimal = 0
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'IHCI' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor = -1 Then
				' A missing IHCI defaults to 1000, while the other indication limits default to 0.
				nUpDowEnIndMax.Value = 1000
			ElseIf sngValor > 32768 Then 
				nUpDowEnIndMax.Value = -1 * (65536 - sngValor)
			Else
				Try
					nUpDowEnIndMax.Value = sngValor
				Catch exp As Exception
					nUpDowEnIndMax.Value = 0
				End Try
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'IHCO' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor = -1 Then
				nUpDowOutIndMax.Value = 0
			ElseIf sngValor > 32768 Then 
				nUpDowOutIndMax.Value = -1 * (65536 - sngValor)
			Else
				Try
					nUpDowOutIndMax.Value = sngValor
				Catch exp As Exception
					nUpDowOutIndMax.Value = 0
				End Try
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'ILCI' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor = -1 Then
				nUpDowEnIndMin.Value = 0
			ElseIf sngValor > 32768 Then 
				nUpDowEnIndMin.Value = -1 * (65536 - sngValor)
			Else
				Try
					nUpDowEnIndMin.Value = sngValor
				Catch exp As Exception
					nUpDowEnIndMin.Value = 0
				End Try
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'ILCO' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor = -1 Then
				nUpDowOutIndMin.Value = 0
			ElseIf sngValor > 32768 Then 
				nUpDowOutIndMin.Value = -1 * (65536 - sngValor)
			Else
				Try
					nUpDowOutIndMin.Value = sngValor
				Catch exp As Exception
					nUpDowOutIndMin.Value = 0
				End Try
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'CAS' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			' In CAS, bit 4 (value 16) carries the manual-value option and the low four bits carry
			' the alarm condition index. For example, 18 checks the manual option and selects
			' condition 2.
			If sngValor <> -1 Then
				Dim intMayorV As Integer = 0
				Dim intMenorV As Integer = 0
				Dim intCorrV As Integer = 0
				Dim fImplementado As Boolean
				
				' When this returns False, the fallback branch below still reads intMenorV and
				' allows the bit-4 form when it is 3 or more.
				fImplementado = FunGetFirmwareVersion(intMayorV, intMenorV, intCorrV)
				
				If fImplementado = True Then
					'Modbus implementado na versao superior a 4_3_2
					optValorModoManual.Enabled = True
					If (sngValor And 16) = 16 Then
						optValorModoManual.Enabled = True
						optValorModoManual.Checked = True
						'Retira o bit 4
						sngValor = sngValor And 15
					Else
						optValorEntrada.Checked = True
						optValorModoManual.Enabled = True
					End If
					fcmbCondAlarme(1).SelectedIndex = sngValor
				Else
					If intMenorV >= 3 Then
						If (sngValor And 16) = 16 Then
							optValorModoManual.Enabled = True
							optValorModoManual.Checked = True
							'Retira o bit 4
							sngValor = sngValor And 15
						Else
							optValorEntrada.Checked = True
							optValorModoManual.Enabled = True
						End If
						fcmbCondAlarme(1).SelectedIndex = sngValor
					Else
						'Modbus implementado em versões inferiores a 4_3_0
						fcmbCondAlarme(1).SelectedIndex = sngValor
						optValorEntrada.Checked = True
						optValorModoManual.Enabled = False
					End If
				End If
			Else
				fcmbCondAlarme(1).SelectedIndex = 0
				optValorEntrada.Checked = True
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'HIS' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor = -1 Then
				nUpDowHisterese1.Value = 0
			ElseIf sngValor > 32768 Then 
				nUpDowHisterese1.Value = -1 * (65536 - sngValor)
			Else
				Try
					nUpDowHisterese1.Value = sngValor
				Catch exp As Exception
					nUpDowHisterese1.Value = 0
				End Try
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'TEA' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor = -1 Then
				nUpDowTEspera1.Value = 0
			ElseIf sngValor > 32768 Then 
				nUpDowTEspera1.Value = -1 * (65536 - sngValor)
			Else
				Try
					nUpDowTEspera1.Value = sngValor
				Catch exp As Exception
					nUpDowTEspera1.Value = 0
				End Try
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'SPA' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor = -1 Then
				nUpDowSetPoint1.Value = 0
			ElseIf sngValor > 32768 Then 
				nUpDowSetPoint1.Value = -1 * (65536 - sngValor)
			Else
				Try
					nUpDowSetPoint1.Value = sngValor
				Catch exp As Exception
					nUpDowSetPoint1.Value = 0
				End Try
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'CED' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			' CED packs two flags: bit 0 selects PNP over NPN and bit 1 inverts the logic. So 0 is
			' NPN, 1 is PNP, 2 is NPN inverted and 3 is PNP inverted. Values above 3 change
			' nothing.
			If sngValor <> -1 Then
				If sngValor = 0 Then
					optDigInNPN.Checked = True
					chkInvLogicInDig.Checked = False
				ElseIf sngValor = 1 Then 
					optDigInPNP.Checked = True
					chkInvLogicInDig.Checked = False
				ElseIf sngValor = 2 Then 
					optDigInNPN.Checked = True
					chkInvLogicInDig.Checked = True
				ElseIf sngValor = 3 Then 
					optDigInPNP.Checked = True
					chkInvLogicInDig.Checked = True
				End If
			Else
				' A missing CED only forces NPN and leaves the inversion check box as it was.
				optDigInNPN.Checked = True
			End If
			
			'Configuração de Valor de Segurança
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'CSC' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			' Only 0 and 1 have their own options. Every other value, including the -1 returned
			' for a missing row, selects the "input or out of range" option.
			If sngValor = 0 Then
				optVSAssEntDig.Checked = True
			ElseIf sngValor = 1 Then 
				optVSAssValForaFaixa.Checked = True
			Else
				optVSAssEntradaOuValForaFaixa.Checked = True
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'RAP' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			
			' RAP holds the ramp in hundredths. A stored 250 is shown as 2.5 in the ramp box, and
			' 0 means no ramp and disables that box.
			If sngValor <> -1 Then
				If sngValor = 0 Then
					optVSegSemRampa.Checked = True
					nUDVSegComRampa.Enabled = False
				Else
					optVSegComRampa.Checked = True
					nUDVSegComRampa.Enabled = True
					sngValor = sngValor / 100
					nUDVSegComRampa.Value = sngValor
				End If
			Else
				' A missing RAP still selects the ramp option and puts the box at its minimum.
				optVSegComRampa.Checked = True
				nUDVSegComRampa.Enabled = True
				sngValor = sngValor / 100
				nUDVSegComRampa.Value = nUDVSegComRampa.Minimum
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'SEG' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			' The box background signals whether SEG was found. Red with the default 500 marks a
			' missing value; white marks a loaded one.
			If sngValor <> -1 Then
				If sngValor > 32768 Then
					nUDValorSeg.Value = -1 * (65536 - sngValor)
				Else
					Try
						nUDValorSeg.Value = sngValor
					Catch exp As Exception
						nUDValorSeg.Value = 0
					End Try
				End If
				nUDValorSeg.BackColor = System.Drawing.Color.White
			Else
				nUDValorSeg.Value = 500
				nUDValorSeg.BackColor = System.Drawing.Color.Red
			End If
			
			'Saida Rele Config
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'FRA' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			' FRA codes 0-14 name fixed combinations of the four relay check boxes under the OR
			' function, 15 selects the Modbus command option, and anything larger selects the
			' manual set-point option. When FRA is missing, no relay control is changed.
			If sngValor <> -1 Then
				' All four boxes are cleared first, so only the boxes named by the code end up
				' checked.
				chkReleSaida_ModManual.Checked = False
				chkReleSaida_ValSeg.Checked = False
				chkReleSaida_VSetPoint.Checked = False
				chkSaidaRele_EntDig.Checked = False
				
				'Avalia as opções de saída do rele
				If (sngValor < 15) Then 'função ou
					optReleSaidaOU.Checked = True
					gbReleSaida_FunOU.Enabled = True
					
					'Função OU (caixa de opções)
					If (sngValor = 0) Then ' Apenas EntDig
						chkSaidaRele_EntDig.Checked = True
					ElseIf (sngValor = 1) Then ' Apenas ValSeg
						chkReleSaida_ValSeg.Checked = True
					ElseIf (sngValor = 2) Then ' Apenas modo manual
						chkReleSaida_ModManual.Checked = True
					ElseIf (sngValor = 3) Then ' Apenas valor set point
						chkReleSaida_VSetPoint.Checked = True
					ElseIf (sngValor = 4) Then ' EntDig e ValSeg
						' Codes 4-9 name pairs, 10-13 name triples and 14 names all four boxes.
						' The same table is rebuilt when saving.
						chkSaidaRele_EntDig.Checked = True: chkReleSaida_ValSeg.Checked = True
					ElseIf (sngValor = 5) Then ' EntDig e modo manual
						chkSaidaRele_EntDig.Checked = True: chkReleSaida_ModManual.Checked = True
					ElseIf (sngValor = 6) Then ' EntDig e Valor Set Point
						chkSaidaRele_EntDig.Checked = True: chkReleSaida_VSetPoint.Checked = True
					ElseIf (sngValor = 7) Then ' Val Seg, modo manual
						chkReleSaida_ValSeg.Checked = True: chkReleSaida_ModManual.Checked = True
					ElseIf (sngValor = 8) Then ' Val Seg e Valor Set Point
						chkReleSaida_ValSeg.Checked = True: chkReleSaida_VSetPoint.Checked = True
					ElseIf (sngValor = 9) Then ' M Man e Valor Set Point
						chkReleSaida_ModManual.Checked = True: chkReleSaida_VSetPoint.Checked = True
					ElseIf (sngValor = 10) Then ' EntDig, ValSeg e modo manual
						chkSaidaRele_EntDig.Checked = True: chkReleSaida_ValSeg.Checked = True: chkReleSaida_ModManual.Checked = True
					ElseIf (sngValor = 11) Then ' EntDig, ValSeg e valor set point
						chkSaidaRele_EntDig.Checked = True: chkReleSaida_ValSeg.Checked = True: chkReleSaida_VSetPoint.Checked = True
					ElseIf (sngValor = 12) Then ' DigIn Modo Manual e Val Set Point
						chkSaidaRele_EntDig.Checked = True: chkReleSaida_ModManual.Checked = True: chkReleSaida_VSetPoint.Checked = True
					ElseIf (sngValor = 13) Then ' Val Seg, Modo Manual e Val Set Point
						chkReleSaida_ValSeg.Checked = True: chkReleSaida_ModManual.Checked = True: chkReleSaida_VSetPoint.Checked = True
					ElseIf (sngValor = 14) Then ' EntDig, ValSeg, ModMan e ValSetp
						chkSaidaRele_EntDig.Checked = True: chkReleSaida_ValSeg.Checked = True: chkReleSaida_ModManual.Checked = True: chkReleSaida_VSetPoint.Checked = True
					End If
				ElseIf (sngValor = 15) Then 'comando modbus
					optAssCmdModbus.Checked = True
					gbReleSaida_FunOU.Enabled = False
				Else 'Assoc ao set point do modo manual
					optAssSetPointManual.Checked = True
					gbReleSaida_FunOU.Enabled = False
				End If
			Else
				
			End If
			'Configuração Auto Manual
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'ENC' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If sngValor <> -1 Then
				' The stored ENC value is assigned straight to the track bar, so a value outside
				' its range throws and ends the load.
				trkSensEncorder.Value = sngValor
			Else
				trkSensEncorder.Value = 0
			End If
			' The label is kept in sync with the track bar here and in trkSensEncorder_Scroll.
			lblSensEncorder.Text = trkSensEncorder.Value & " un"
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'STA' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			If (sngValor <> -1) Then
				Dim strAutoManual As String
				Dim bytAutoManual As Byte
				
				' Bit 0 of the STA word gives the mode (1 manual, 0 automatic). The save routine
				' writes the mode under AMR with the codes 1 and 2 instead.
				bytAutoManual = sngValor And &H1
				If (bytAutoManual = 1) Then
					optManual.Checked = True
					lblStatusAutoManual.Text = "Manual"
					gbAjustaSaidaAnalogica.Enabled = True
				ElseIf (bytAutoManual = 0) Then 
					optAuto.Checked = True
					lblStatusAutoManual.Text = "Automático"
					gbAjustaSaidaAnalogica.Enabled = False
				End If
			End If
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'FNA' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			' Only 0 and 1 change the options. A missing or other value leaves the designer
			' defaults.
			If sngValor = 0 Then
				optVSeguranca.Checked = True
			ElseIf sngValor = 1 Then 
				optVEntradaAnalogica.Checked = True
			End If
			
			'Ajusta Saida Analogica
			
			strSQL = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'VSAR' ;"
			sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
			' VSAR is only read here. The save routine does not write it; cmdEnviarVSaiAna_Click
			' sends it to the unit instead.
			If sngValor <> -1 Then
				nUDValorSaidaAnalogica.Value = sngValor
			Else
				nUDValorSaidaAnalogica.Value = 0
			End If
			
		Catch ex As Exception
			Debug.Print("Erro: " & ex.Message)
			' Any exception not caught by an inner Try makes the load report failure to the
			' constructor, and the remaining settings keep their previous values.
			FunBlnUpdateControlsWMB101 = False
		End Try
	End Function
	
    Private Sub gbAlarme1_Enter(ByVal Sender As Object, ByVal e As System.EventArgs)
		
	End Sub
	
	''' <summary>
	''' The save result is ignored. Failures are reported by the save routine's own message box, and
	''' the form closes either way.
	''' </summary>
	Private Sub cmdSair_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdSair.Click
		Dim blnok As Boolean
		
		blnok = FunBlnSalvarConfigDB_WMB101()
		
		Close()
	End Sub
	
	''' <summary>
	''' Writes every setting back through MDBFunInt_UpdateConfigWMB101, and treats a result greater
	''' than 0 as success. A failed write clears blnok but does not stop the remaining writes, so
	''' one message covers all failures. The encodings mirror the decoding in
	''' FunBlnUpdateControlsWMB101.
	''' </summary>
	Public Function FunBlnSalvarConfigDB_WMB101() As Boolean
		'Parametros:
		Dim sngValor As Single
		Dim intret As Integer
		
		Dim intIndPDecEN As Integer
		Dim intIndPDecOut As Integer
		Dim blnok As Boolean
		
		blnok = True
		
		'TABELA DE CONFIGURAÇÃO
		
		sngValor = cmbEnTipoSensor.SelectedIndex
		intret = MDBFunInt_UpdateConfigWMB101("TE0", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		sngValor = cmbOutTipoSensor.SelectedIndex
		intret = MDBFunInt_UpdateConfigWMB101("TIS", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		sngValor = cmbEnPontoDecimal.SelectedIndex
		' The decimal-point indices are kept so the value boxes below are rounded to the number of
		' places they show.
		intIndPDecEN = sngValor
		intret = MDBFunInt_UpdateConfigWMB101("PDCI", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		sngValor = cmbOutPontoDecimal.SelectedIndex
		intIndPDecOut = sngValor
		intret = MDBFunInt_UpdateConfigWMB101("PDCO", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		' Negative values are stored as 65536 minus their magnitude. For example, -12.3 with one
		' decimal place becomes 65523.7, and the loader turns it back into -(65536 - 65523.7) =
		' -12.3.
		sngValor = CSng(Math.Round(nUpDowEnOffSet.Value, intIndPDecEN))
		If (sngValor < 0) Then sngValor = 65536 - (sngValor * -1)
		intret = MDBFunInt_UpdateConfigWMB101("OFS", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		sngValor = CSng(Math.Round(nUpDowEnIndMax.Value, intIndPDecEN))
		If (sngValor < 0) Then sngValor = 65536 - (sngValor * -1)
		intret = MDBFunInt_UpdateConfigWMB101("IHCI", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		' The output limits are rounded with the output decimal-point index, and the input limits
		' with the input index.
		sngValor = CSng(Math.Round(nUpDowOutIndMax.Value, intIndPDecOut))
		If (sngValor < 0) Then sngValor = 65536 - (sngValor * -1)
		intret = MDBFunInt_UpdateConfigWMB101("IHCO", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		sngValor = CSng(Math.Round(nUpDowEnIndMin.Value, intIndPDecEN))
		If (sngValor < 0) Then sngValor = 65536 - (sngValor * -1)
		intret = MDBFunInt_UpdateConfigWMB101("ILCI", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		sngValor = CSng(Math.Round(nUpDowOutIndMin.Value, intIndPDecOut))
		If (sngValor < 0) Then sngValor = 65536 - (sngValor * -1)
		intret = MDBFunInt_UpdateConfigWMB101("ILCO", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		' The alarm condition index goes in the low bits and the manual-value option sets bit 4.
		' For example, condition 2 with that option checked is stored as 2 Or 16 = 18.
		sngValor = fcmbCondAlarme(1).SelectedIndex
	    If (optValorModoManual.Checked = True) Then
	        sngValor = sngValor Or &H10     'Bit 4 ativo
	    Else
	        'Mantem Bit 4 inativo
	    End If
		intret = MDBFunInt_UpdateConfigWMB101("CAS", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		sngValor = CSng(Math.Round(fUpDowHisterese(1).Value, intIndPDecEN))
		If (sngValor < 0) Then sngValor = 65536 - (sngValor * -1)
		intret = MDBFunInt_UpdateConfigWMB101("HIS", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		' TEA is stored as it stands, with no rounding and no negative encoding.
		sngValor = CSng(fUpDowTEspera(1).Value)
		intret = MDBFunInt_UpdateConfigWMB101("TEA", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		sngValor = CSng(Math.Round(fUpDowSetPoint(1).Value, intIndPDecEN))
		If (sngValor < 0) Then sngValor = 65536 - (sngValor * -1)
		intret = MDBFunInt_UpdateConfigWMB101("SPA", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		' Uses the same two-flag encoding that the loader decodes: bit 0 for PNP and bit 1 for
		' inverted logic.
		If (optDigInNPN.Checked = True And chkInvLogicInDig.Checked = False) Then
			sngValor = 0
		ElseIf (optDigInPNP.Checked = True And chkInvLogicInDig.Checked = False) Then 
			sngValor = 1
		ElseIf (optDigInNPN.Checked = True And chkInvLogicInDig.Checked = True) Then 
			sngValor = 2
		ElseIf (optDigInPNP.Checked = True And chkInvLogicInDig.Checked = True) Then 
			sngValor = 3
		End If
		intret = MDBFunInt_UpdateConfigWMB101("CED", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		'Configuração de Valor de Segurança
		
		If (optVSAssEntDig.Checked = True) Then
			sngValor = 0
		ElseIf (optVSAssValForaFaixa.Checked = True) Then 
			sngValor = 1
		ElseIf (optVSAssEntradaOuValForaFaixa.Checked = True) Then 
			sngValor = 2
		End If
		intret = MDBFunInt_UpdateConfigWMB101("CSC", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		If (optVSegSemRampa.Checked = True) Then
			sngValor = 0
		Else
			' The ramp is stored in hundredths. A box value of 2.5 is written as 250.
			sngValor = CSng(nUDVSegComRampa.Value * 100)
		End If
		intret = MDBFunInt_UpdateConfigWMB101("RAP", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		' SEG uses the same 16-bit negative encoding as the other signed values. For example, -500
		' is written as 65036.
		If (nUDValorSeg.Value < 0) Then
			sngValor = CSng(65536 - (nUDValorSeg.Value * -1))
		Else
			sngValor = CSng(nUDValorSeg.Value)
		End If
		intret = MDBFunInt_UpdateConfigWMB101("SEG", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		
		'Saida Rele Config
		
		If ((chkSaidaRele_EntDig.Checked = False) And (chkReleSaida_ValSeg.Checked = False) And (chkReleSaida_ModManual.Checked = False) And (chkReleSaida_VSetPoint.Checked = False)) Then
			If (optAssCmdModbus.Checked = True) Then
				sngValor = 15
			ElseIf (optAssSetPointManual.Checked = True) Then 
				sngValor = 16
			End If
		End If
		' Under the OR option, each later test overwrites the earlier ones, so the most specific
		' match wins. For example, EntDig, ValSeg and ModManual checked pass through 0, 1, 2, 4, 5
		' and 7 and end at 10.
		If (optReleSaidaOU.Checked = True) Then
			sngValor = -1
			If (chkSaidaRele_EntDig.Checked = True) Then sngValor = 0 ' Apenas EntDig
			If (chkReleSaida_ValSeg.Checked = True) Then sngValor = 1 ' Apenas ValSeg
			If (chkReleSaida_ModManual.Checked = True) Then sngValor = 2 ' Apenas modo manual
			If (chkReleSaida_VSetPoint.Checked = True) Then sngValor = 3 ' Apenas valor set point
			If (chkSaidaRele_EntDig.Checked = True And chkReleSaida_ValSeg.Checked = True) Then sngValor = 4 ' EntDig e ValSeg
			If (chkSaidaRele_EntDig.Checked = True And chkReleSaida_ModManual.Checked = True) Then sngValor = 5 ' EntDig e modo manual
			If (chkSaidaRele_EntDig.Checked = True And chkReleSaida_VSetPoint.Checked = True) Then sngValor = 6 ' EntDig e Valor Set Point
			If (chkReleSaida_ValSeg.Checked = True And chkReleSaida_ModManual.Checked = True) Then sngValor = 7 ' Val Seg, modo manual
			If (chkReleSaida_ValSeg.Checked = True And chkReleSaida_VSetPoint.Checked = True) Then sngValor = 8 ' Val Seg e Valor Set Point
			If (chkReleSaida_ModManual.Checked = True And chkReleSaida_VSetPoint.Checked = True) Then sngValor = 9 ' M Man e Valor Set Point
			If (chkSaidaRele_EntDig.Checked = True And (chkReleSaida_ValSeg.Checked = True And chkReleSaida_ModManual.Checked = True)) Then sngValor = 10 ' EntDig, ValSeg e modo manual
			If (chkSaidaRele_EntDig.Checked = True And (chkReleSaida_ValSeg.Checked = True And chkReleSaida_VSetPoint.Checked = True)) Then sngValor = 11 ' EntDig, ValSeg e valor set point
			If (chkSaidaRele_EntDig.Checked = True And (chkReleSaida_ModManual.Checked = True And chkReleSaida_VSetPoint.Checked = True)) Then sngValor = 12 ' DigIn Modo Manual e Val Set Point
			If (chkReleSaida_ValSeg.Checked = True And (chkReleSaida_ModManual.Checked = True And chkReleSaida_VSetPoint.Checked = True)) Then sngValor = 13 ' Val Seg, Modo Manual e Val Set Point
			If (chkSaidaRele_EntDig.Checked = True And (chkReleSaida_ValSeg.Checked = True And (chkReleSaida_ModManual.Checked = True And chkReleSaida_VSetPoint.Checked = True))) Then sngValor = 14 ' EntDig, ValSeg, ModMan e ValSetp
		End If
		intret = 0
		' Under the OR option with no box checked, the value stays -1. Nothing is written, and the
		' zero result counts as a failure.
		If (sngValor <> -1) Then intret = MDBFunInt_UpdateConfigWMB101("FRA", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		'Configuração Auto Manual
		
		sngValor = trkSensEncorder.Value
		intret = MDBFunInt_UpdateConfigWMB101("ENC", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		' Automatic is written as 2 and manual as 1 under AMR, while the loader reads the mode
		' from bit 0 of STA.
		If (optAuto.Checked = True) Then ' Automatico
			sngValor = 2
		ElseIf (optManual.Checked = True) Then 
			sngValor = 1
		End If
		intret = MDBFunInt_UpdateConfigWMB101("AMR", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		If (optVSeguranca.Checked = True) Then ' Valor de seguraça
			sngValor = 0
		ElseIf (optVEntradaAnalogica.Checked = True) Then 
			sngValor = 1
		End If
		intret = MDBFunInt_UpdateConfigWMB101("FNA", sngValor)
		If (intret > 0) Then
		Else
			blnok = False
		End If
		
		
		' A single message reports any failed write, and the Boolean result tells the caller the
		' same thing.
		If (blnok = False) Then
			MsgBox("Não foi possível atualizar a configuração!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
			Return False
		Else
			Return True
		End If
	End Function
	
	''' <summary>
	''' The ramp box is editable only while the ramp option is chosen, which matches the enabled
	''' state the loader sets from RAP.
	''' </summary>
	Private Sub optVSegSemRampa_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles optVSegSemRampa.CheckedChanged
		
		If optVSegSemRampa.Checked = True Then
			nUDVSegComRampa.Enabled = False
		Else
			nUDVSegComRampa.Enabled = True
		End If
	End Sub
	
	Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmbEnTipoSensor.SelectedIndexChanged
		
	End Sub
	
	Private Sub cmdSair_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdSair.KeyPress
		' Replacing the typed character with ChrW(0) discards the key press.
		e.KeyChar = ChrW(0)
	End Sub
	
	Private Sub cmbPontoDecimal_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEnPontoDecimal.KeyPress
		' Discarding typed keys keeps the combo to list selection only, so its index always names
		' a Ponto_Decimal row.
		e.KeyChar = ChrW(0)
	End Sub
	
	''' <summary>
	''' Sets fixed ranges and precision for the input indication limit boxes from the decimal-point
	''' choice. It then loads their values from the VMax and VMin columns of the input-type row. A
	''' Null IndMax or IndMin ends it early with the boxes unchanged.
	''' </summary>
	Private Sub Sub_HabilitaIndMinEIndMax_WMB101_EN()
		'Parâmetros de configuração da placa
		Dim x, y, tipo As Integer
		Dim rcdADBypass As DAO.Recordset
		Dim strsql As String
		Dim intVPDec, intCPDec As Integer
		Dim bTypeEquip As Integer
		Dim nameEquip2 As String
		Dim intVMax, intVMin As Integer
		
		x = 0 : y = 0 : bTypeEquip = 0 : nameEquip2 = "" : intVMax = 0 : intVMin = 0
		
		'Retorna o tipo de equipamento e nome definidos no arquivo carregado
		Sub_GetIDandNomeEqui(bTypeEquip, nameEquip2)
		tipo = cmbEnTipoSensor.SelectedIndex
		
		' The selected input type's list position is used as the table Index. This relies on the
		' Index ordering used when the list was filled.
		strsql = "SELECT * FROM [WMB101_TEntrada] WHERE Index = " & tipo & ";"
		rcdADBypass = gdbConst.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
		
		'Preenche os limites de máximo e mínimo em função das associações na tabela de entrada
		If (Not rcdADBypass.EOF) Then
			If IsDBNull(rcdADBypass.Fields.Item("IndMax").Value) Then
				rcdADBypass.Close()
				Exit Sub
			Else
				intVMax = CInt(rcdADBypass.Fields.Item("IndMax").Value)
			End If
			If IsDBNull(rcdADBypass.Fields.Item("IndMin").Value) Then
				rcdADBypass.Close()
				Exit Sub
			Else
				intVMin = CInt(rcdADBypass.Fields.Item("IndMin").Value)
			End If
			
			intCPDec = 0
			intVPDec = 0
			' Each step in the decimal-point index divides the range by ten: 0 gives ±30000 and 3
			' gives ±30.
			Select Case (cmbEnPontoDecimal.SelectedIndex)
				Case 0
					nUpDowEnIndMax.Maximum = 30000
					nUpDowEnIndMax.Minimum = -30000
					nUpDowEnIndMin.Maximum = 30000
					nUpDowEnIndMin.Minimum = -30000
					intCPDec = 0
					intVPDec = 1
					
				Case 1
					nUpDowEnIndMax.Maximum = 3000
					nUpDowEnIndMax.Minimum = -3000
					nUpDowEnIndMin.Maximum = 3000
					nUpDowEnIndMin.Minimum = -3000
					intCPDec = 1
					intVPDec = 10
				Case 2
					nUpDowEnIndMax.Maximum = 300
					nUpDowEnIndMax.Minimum = -300
					nUpDowEnIndMin.Maximum = 300
					nUpDowEnIndMin.Minimum = -300
					intCPDec = 2
					intVPDec = 100
				Case 3
					nUpDowEnIndMax.Maximum = 30
					nUpDowEnIndMax.Minimum = -30
					nUpDowEnIndMin.Maximum = 30
					nUpDowEnIndMin.Minimum = -30
					intCPDec = 3
					intVPDec = 1000
				Case Else
					intVPDec = 1
			End Select
			
			Dim sngtemp As Single
			sngtemp = 0
			If (IsDBNull(rcdADBypass.Fields.Item("VMax").Value) = False) Then
				' Table values are held in whole units. For example, VMax 2000 with decimal index
				' 1 is divided by 10 and shown as 200.0, and anything above the box maximum is
				' clamped to it.
				sngtemp = CSng(rcdADBypass.Fields.Item("VMax").Value / intVPDec)
				If sngtemp > nUpDowEnIndMax.Maximum Then
					nUpDowEnIndMax.Value = nUpDowEnIndMax.Maximum
				Else
					nUpDowEnIndMax.Value = sngtemp
				End If
			End If
			nUpDowEnIndMax.DecimalPlaces = intCPDec
			
			If (IsDBNull(rcdADBypass.Fields.Item("VMin").Value) = False) Then
				sngtemp = CSng(rcdADBypass.Fields.Item("VMin").Value / intVPDec)
				If sngtemp < nUpDowEnIndMin.Minimum Then
					nUpDowEnIndMin.Value = nUpDowEnIndMin.Minimum
				Else
					nUpDowEnIndMin.Value = sngtemp
				End If
			End If
			nUpDowEnIndMin.DecimalPlaces = intCPDec
			
			
			'Para IPWMB104 não é possível associar valor de entrada analógica
			If (rcdADBypass.Fields.Item("Index").Value = 5) Then
				nUpDowEnIndMin.Enabled = False
				nUpDowEnIndMax.Enabled = False
			Else
				nUpDowEnIndMin.Enabled = True
				nUpDowEnIndMax.Enabled = True
			End If
			
		Else
			' If no row matches, a language-specific error text is shown and the ranges stay as
			' they were.
			MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
		End If
		
		rcdADBypass.Close()
		
	End Sub
	
	''' <summary>
	''' Rescales the offset box and the input limit boxes when the input decimal-point choice
	''' changes. Their bounds come from the IndMax and IndMin of the selected input type, divided by
	''' 10 to the power of the index. A real change also marks the open file as modified.
	''' </summary>
	Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmbEnPontoDecimal.SelectedIndexChanged
		Dim tipo As Integer = 0
		Dim rcdADBypass As DAO.Recordset
		Dim strsql As String = ""
		Dim intVMax As Integer = 0
		Dim intVMin As Integer = 0
		Dim sngRes As Single = 0
		Dim intColunaOffSet As Integer = 0
		Dim intColunaIndMinMax As Integer = 0
		Dim intDivide As Integer = 0
		Dim bTypeEquip As Integer = 0
		Dim nameEquip2 As String = ""
		
		'Retorna o tipo de equipamento e nome definidos no arquivo carregado
		Sub_GetIDandNomeEqui(bTypeEquip, nameEquip2)
		' Skips the work when the index has not really changed, for example when the loader sets
		' the same value it already had.
		If (fintEnPDecimal = cmbEnPontoDecimal.SelectedIndex) Then
			Exit Sub
		Else
			fintEnPDecimal = cmbEnPontoDecimal.SelectedIndex
		End If
		'Posiciona o cursor no registro da entrada selecionada
		tipo = cmbEnTipoSensor.SelectedIndex
		strsql = "SELECT * FROM [WMB101_TEntrada] WHERE Index = " & tipo & ";"
		rcdADBypass = gdbConst.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
		
		'Preenche os limites de máximo e mínimo em função das associações na tabela de entrada
		If (rcdADBypass.EOF = False) Then
			If IsDBNull(rcdADBypass.Fields.Item("IndMax").Value) Then
				rcdADBypass.Close()
				Exit Sub
			Else
				intVMax = CInt(rcdADBypass.Fields.Item("IndMax").Value)
			End If
			If IsDBNull(rcdADBypass.Fields.Item("IndMin").Value) Then
				rcdADBypass.Close()
				Exit Sub
			Else
				intVMin = CInt(rcdADBypass.Fields.Item("IndMin").Value)
			End If
		End If
		' If no row matched, the bounds remain 0, and the boxes below end up limited to 0..0.
		rcdADBypass.Close() 'depois recarregue as variáveis
		
		' Dividing and assigning back to Integer rounds. For example, IndMax 32767 at index 2
		' gives 327.67, which becomes 328, with a step of 0.01 and two decimal places.
		Select Case (cmbEnPontoDecimal.SelectedIndex)
			Case 0
				intDivide = 1
				intVMax = intVMax / intDivide
				intVMin = intVMin / intDivide
				sngRes = 1 / intDivide
				intColunaIndMinMax = 0
				
			Case 1
				intDivide = 10
				intVMax = intVMax / intDivide
				intVMin = intVMin / intDivide
				sngRes = 1 / intDivide
				intColunaIndMinMax = 1
				
			Case 2
				intDivide = 100
				intVMax = intVMax / intDivide
				intVMin = intVMin / intDivide
				sngRes = 1 / intDivide
				intColunaIndMinMax = 2
				
			Case 3
				intDivide = 1000
				intVMax = intVMax / intDivide
				intVMin = intVMin / intDivide
				sngRes = 1 / intDivide
				intColunaIndMinMax = 3
		End Select
		
		' The value is reset before the bounds change, so an out-of-range offset becomes 0 rather
		' than whatever the control's own clamping would produce.
		If ((nUpDowEnOffSet.Value > intVMax) Or (nUpDowEnOffSet.Value < intVMin)) Then nUpDowEnOffSet.Value = 0
		nUpDowEnOffSet.Maximum = intVMax
		nUpDowEnOffSet.Minimum = intVMin
		nUpDowEnOffSet.Increment = sngRes
		nUpDowEnOffSet.DecimalPlaces = intColunaIndMinMax
		
		' An out-of-range maximum is reset to the new upper bound.
		If ((nUpDowEnIndMax.Value > intVMax) Or (nUpDowEnIndMax.Value < intVMin)) Then nUpDowEnIndMax.Value = intVMax
		nUpDowEnIndMax.Maximum = intVMax
		nUpDowEnIndMax.Minimum = intVMin
		'Ajusta limites para caixa de ajuste de indMinMax
		nUpDowEnIndMax.Increment = sngRes
		nUpDowEnIndMax.DecimalPlaces = intColunaIndMinMax
		
		' The minimum is also reset to the new upper bound, not the lower one, when it falls
		' outside the range.
		If ((nUpDowEnIndMin.Value > intVMax) Or (nUpDowEnIndMin.Value < intVMin)) Then nUpDowEnIndMin.Value = intVMax
		nUpDowEnIndMin.Maximum = intVMax
		nUpDowEnIndMin.Minimum = intVMin
		nUpDowEnIndMin.Increment = sngRes
		nUpDowEnIndMin.DecimalPlaces = intColunaIndMinMax
		
		' Only a file that is open or has been saved gets the change flag set on frmMain.
		If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
			Call frmMain.Sub_IndicarMudanca(True)
		End If
		
	End Sub
	
	Private Sub cmbAlarme1_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
		e.KeyChar = ChrW(0)
	End Sub
	
	Private Sub cmbAlarme1_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub trkSensEncorder_Scroll(ByVal Sender As Object, ByVal e As System.EventArgs) Handles trkSensEncorder.Scroll
		' Shows the track bar position with the unit suffix used by the loader.
		lblSensEncorder.Text = trkSensEncorder.Value & " un"
	End Sub
	
	''' <summary>
	''' Queues a write that sets the unit to manual (1) or automatic (2), but only while bit 0 of
	''' gintOnLineStatus shows the link is online.
	''' </summary>
	Private Sub cmdSendCmdAutoManual_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdSendCmdAutoManual.Click
		Dim intIndex As Long
		If (gintOnLineStatus And 1) Then
			Dim addr As Integer = 0
			Dim nameEquip As String = ""
			' Define o indice da matriz que guarda os comandos com erro de comunicação
			Dim setDecimal As Short = MDBFunInt_GetOffsetWMB101("AMR")
			If (setDecimal < 0) Then MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical) : Exit Sub
			' Grows the shared queue by one slot and keeps existing entries. The new entry is
			' filled in place.
			intIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(intIndex)
			Dim setint2Send As Short = 0
			
			If optManual.Checked Then
				setint2Send = 1 'modo manual
			Else
				setint2Send = 2 'modo automático
			End If
			' Modbus write-single-register frame: unit ID, function 6, then the register address
			' and the value as high and low bytes. For example, address 300 gives bytes 1 and 44,
			' and manual mode gives bytes 0 and 1.
			gAsyncCmmdSend(intIndex).Buffer = Chr(gbytID) & Chr(6) & Chr(setDecimal \ 256) & Chr(setDecimal Mod 256) & Chr(setint2Send \ 256) & Chr(setint2Send Mod 256)
			gAsyncCmmdSend(intIndex).TimeOut = 1000
			gAsyncCmmdSend(intIndex).CommandIndex = 202
		End If
		
	End Sub
	
	''' <summary>
	''' Rescales the output limit boxes when the output decimal-point choice changes. It uses the
	''' same scaling as the input handler, and its bounds come from the WMB101_TEntrada row picked
	''' by the input-type combo. No offset box is involved.
	''' </summary>
	Private Sub cmbOutPontoDecimal_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmbOutPontoDecimal.SelectedIndexChanged
		Dim tipo As Integer = 0
		Dim rcdADBypass As DAO.Recordset
		Dim strsql As String = ""
		Dim intVMax As Integer = 0
		Dim intVMin As Integer = 0
		Dim sngRes As Single = 0
		Dim intColunaOffSet As Integer = 0
		Dim intColunaIndMinMax As Integer = 0
		Dim intDivide As Integer = 0
		Dim bTypeEquip As Integer = 0
		Dim nameEquip2 As String = ""
		
		'Retorna o tipo de equipamento e nome definidos no arquivo carregado
		Sub_GetIDandNomeEqui(bTypeEquip, nameEquip2)
		' Skips the work when the index matches the one already applied.
		If (fintOutPDecimal = cmbOutPontoDecimal.SelectedIndex) Then
			Exit Sub
		Else
			fintOutPDecimal = cmbOutPontoDecimal.SelectedIndex
		End If
		'Posiciona o cursor no registro da entrada selecionada
		tipo = cmbEnTipoSensor.SelectedIndex
		strsql = "SELECT * FROM [WMB101_TEntrada] WHERE Index = " & tipo & ";"
		rcdADBypass = gdbConst.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
		
		'Preenche os limites de máximo e mínimo em função das associações na tabela de entrada
		If (rcdADBypass.EOF = False) Then
			If IsDBNull(rcdADBypass.Fields.Item("IndMax").Value) Then
				rcdADBypass.Close()
				Exit Sub
			Else
				intVMax = CInt(rcdADBypass.Fields.Item("IndMax").Value)
			End If
			If IsDBNull(rcdADBypass.Fields.Item("IndMin").Value) Then
				rcdADBypass.Close()
				Exit Sub
			Else
				intVMin = CInt(rcdADBypass.Fields.Item("IndMin").Value)
			End If
		End If
		rcdADBypass.Close() 'depois recarregue as variáveis
		
		Select Case (cmbOutPontoDecimal.SelectedIndex)
			Case 0
				intDivide = 1
				intVMax = intVMax / intDivide
				intVMin = intVMin / intDivide
				sngRes = 1 / intDivide
				intColunaIndMinMax = 0
				
			Case 1
				intDivide = 10
				intVMax = intVMax / intDivide
				intVMin = intVMin / intDivide
				sngRes = 1 / intDivide
				intColunaIndMinMax = 1
				
			Case 2
				intDivide = 100
				intVMax = intVMax / intDivide
				intVMin = intVMin / intDivide
				sngRes = 1 / intDivide
				intColunaIndMinMax = 2
				
			Case 3
				intDivide = 1000
				intVMax = intVMax / intDivide
				intVMin = intVMin / intDivide
				sngRes = 1 / intDivide
				intColunaIndMinMax = 3
		End Select
		
		' Out-of-range values are reset to the new upper bound before the bounds change.
		If ((nUpDowOutIndMax.Value > intVMax) Or (nUpDowOutIndMax.Value < intVMin)) Then nUpDowOutIndMax.Value = intVMax
		nUpDowOutIndMax.Maximum = intVMax
		nUpDowOutIndMax.Minimum = intVMin
		nUpDowOutIndMax.Increment = sngRes
		nUpDowOutIndMax.DecimalPlaces = intColunaIndMinMax
		
		If ((nUpDowOutIndMin.Value > intVMax) Or (nUpDowOutIndMin.Value < intVMin)) Then nUpDowOutIndMin.Value = intVMax
		nUpDowOutIndMin.Maximum = intVMax
		nUpDowOutIndMin.Minimum = intVMin
		nUpDowOutIndMin.Increment = sngRes
		nUpDowOutIndMin.DecimalPlaces = intColunaIndMinMax
		
		' Marks the open file as modified, as the input handler does.
		If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
			Call frmMain.Sub_IndicarMudanca(True)
		End If
	End Sub
	
	Private Sub frmWMB101_ConfigR_LostFocus(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
	End Sub
	
	Private Sub optSaidaRele_1ou2ou4_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs)
	End Sub
	
	Private Sub frmWMB101_ConfigR_Validated(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Validated
	End Sub
	
	Private Sub frmWMB101_ConfigR_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Validating
		' Validating the form writes all settings to the database, in the same way the Exit button
		' does.
		Call FunBlnSalvarConfigDB_WMB101()
	End Sub
	
	Private Sub cmbOutTipoSensor_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmbOutTipoSensor.SelectedIndexChanged
		
	End Sub
	''' <summary>
	''' Output counterpart of Sub_HabilitaIndMinEIndMax_WMB101_EN. It uses the output type and
	''' decimal-point combos to set fixed ranges and precision, and loads VMax and VMin into the
	''' output limit boxes.
	''' </summary>
	Private Sub Sub_HabilitaIndMinEIndMax_WMB101_OUT()
		'Parâmetros de configuração da placa
		Dim x, y, tipo As Integer
		Dim rcdADBypass As DAO.Recordset
		Dim strsql As String
		Dim intVPDec, intCPDec As Integer
		Dim bTypeEquip As Integer
		Dim nameEquip2 As String
		Dim intVMax, intVMin As Integer
		
		x = 0 : y = 0 : bTypeEquip = 0 : nameEquip2 = "" : intVMax = 0 : intVMin = 0
		
		'Retorna o tipo de equipamento e nome definidos no arquivo carregado
		Sub_GetIDandNomeEqui(bTypeEquip, nameEquip2)
		tipo = cmbOutTipoSensor.SelectedIndex
		
		' The output type's list position is looked up in the WMB101_TEntrada table.
		strsql = "SELECT * FROM [WMB101_TEntrada] WHERE Index = " & tipo & ";"
		rcdADBypass = gdbConst.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
		
		'Preenche os limites de máximo e mínimo em função das associações na tabela de entrada
		If (Not rcdADBypass.EOF) Then
			If IsDBNull(rcdADBypass.Fields.Item("IndMax").Value) Then
				rcdADBypass.Close()
				Exit Sub
			Else
				intVMax = CInt(rcdADBypass.Fields.Item("IndMax").Value)
			End If
			If IsDBNull(rcdADBypass.Fields.Item("IndMin").Value) Then
				rcdADBypass.Close()
				Exit Sub
			Else
				intVMin = CInt(rcdADBypass.Fields.Item("IndMin").Value)
			End If
			
			intCPDec = 0
			intVPDec = 0
			' Uses the same fixed ranges as the input version: ±30000 divided by ten for each
			' decimal step.
			Select Case (cmbOutPontoDecimal.SelectedIndex)
				Case 0
					nUpDowOutIndMax.Maximum = 30000
					nUpDowOutIndMax.Minimum = -30000
					nUpDowOutIndMin.Maximum = 30000
					nUpDowOutIndMin.Minimum = -30000
					intCPDec = 0
					intVPDec = 1
				Case 1
					nUpDowOutIndMax.Maximum = 3000
					nUpDowOutIndMax.Minimum = -3000
					nUpDowOutIndMin.Maximum = 3000
					nUpDowOutIndMin.Minimum = -3000
					intCPDec = 1
					intVPDec = 10
				Case 2
					nUpDowOutIndMax.Maximum = 300
					nUpDowOutIndMax.Minimum = -300
					nUpDowOutIndMin.Maximum = 300
					nUpDowOutIndMin.Minimum = -300
					intCPDec = 2
					intVPDec = 100
				Case 3
					nUpDowOutIndMax.Maximum = 30
					nUpDowOutIndMax.Minimum = -30
					nUpDowOutIndMin.Maximum = 30
					nUpDowOutIndMin.Minimum = -30
					intCPDec = 3
					intVPDec = 1000
				Case Else
					intVPDec = 1
			End Select
			
			Dim sngtemp As Single
			sngtemp = 0
			If (IsDBNull(rcdADBypass.Fields.Item("VMax").Value) = False) Then
				sngtemp = CSng(rcdADBypass.Fields.Item("VMax").Value / intVPDec)
				If sngtemp > nUpDowOutIndMax.Maximum Then
					nUpDowOutIndMax.Value = nUpDowOutIndMax.Maximum
				Else
					nUpDowOutIndMax.Value = sngtemp
				End If
			End If
			nUpDowOutIndMax.DecimalPlaces = intCPDec
			
			If (IsDBNull(rcdADBypass.Fields.Item("VMin").Value) = False) Then
				sngtemp = CSng(rcdADBypass.Fields.Item("VMin").Value / intVPDec)
				If sngtemp < nUpDowOutIndMin.Minimum Then
					nUpDowOutIndMin.Value = nUpDowOutIndMin.Minimum
				Else
					nUpDowOutIndMin.Value = sngtemp
				End If
			End If
			nUpDowOutIndMin.DecimalPlaces = intCPDec
			
			
			'Para wmb101 saída analógica não pode sair em 4-20mA
			If (rcdADBypass.Fields.Item("Index").Value = 5) Then
				nUpDowOutIndMin.Enabled = False
				nUpDowOutIndMax.Enabled = False
			Else
				nUpDowOutIndMin.Enabled = True
				nUpDowOutIndMax.Enabled = True
			End If
			
		Else
			MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
		End If
		
		rcdADBypass.Close()
	End Sub
	
	''' <summary>
	''' Queues a write of the analog output value to the VSAR register while online.
	''' </summary>
	Private Sub cmdEnviarVSaiAna_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdEnviarVSaiAna.Click
		Dim intIndex As Long
		If (gintOnLineStatus And 1) Then
			Dim addr As Integer = 0
			Dim nameEquip As String = ""
			' Define o indice da matriz que guarda os comandos com erro de comunicação
			Dim setDecimal As Short = MDBFunInt_GetOffsetWMB101("VSAR")
			If (setDecimal < 0) Then MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical) : Exit Sub
			intIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(intIndex)
			' The box value is converted to a 16-bit Short, which the frame below splits into high
			' and low bytes.
			Dim setint2Send As Short = CShort(nUDValorSaidaAnalogica.Value)
			' Same write-single-register layout as in cmdSendCmdAutoManual_Click, with the analog
			' value as the payload.
			gAsyncCmmdSend(intIndex).Buffer = Chr(gbytID) & Chr(6) & Chr(setDecimal \ 256) & Chr(setDecimal Mod 256) & Chr(setint2Send \ 256) & Chr(setint2Send Mod 256)
			gAsyncCmmdSend(intIndex).TimeOut = 1000
			gAsyncCmmdSend(intIndex).CommandIndex = 215
		End If
	End Sub
	
	''' <summary>
	''' Queues a request to read the unit's configuration while online.
	''' </summary>
	Private Sub cmdAtualizaConfig_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdAtualizaConfig.Click
		Dim intIndex As Long
		Dim chrReadReg As String = ""
		If (gintOnLineStatus And 1) Then
			Dim addr As Integer = 0
			Dim nameEquip As String = ""
			Call Sub_GetIDandNomeEqui(addr, nameEquip)
			' Define o indice da matriz que guarda os comandos com erro de comunicação
			' Lê os parâmetros de configuração da placa
			intIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(intIndex)
			' Modbus function 3 (read holding registers) starting at register 0 for a count of 1,
			' addressed to gbytID.
			chrReadReg = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
			gAsyncCmmdSend(intIndex).Buffer = chrReadReg
			gAsyncCmmdSend(intIndex).TimeOut = 1000
			gAsyncCmmdSend(intIndex).CommandIndex = 201
		End If
	End Sub
	
	Private Sub optSaidaRele_1_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub optReleSaidaOU_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles optReleSaidaOU.CheckedChanged
		' Only enables the OR check boxes. The other two relay options disable and clear them in
		' their own handlers.
		If (optReleSaidaOU.Checked = True) Then gbReleSaida_FunOU.Enabled = True
	End Sub
	
	Private Sub optAssCmdModbus_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles optAssCmdModbus.CheckedChanged
		
		' Choosing the Modbus command option clears all four OR boxes. The save routine then
		' writes code 15, which needs every box to be clear.
		If (optAssCmdModbus.Checked = True) Then
			gbReleSaida_FunOU.Enabled = False
			chkSaidaRele_EntDig.Checked = False
			chkReleSaida_ValSeg.Checked = False
			chkReleSaida_ModManual.Checked = False
			chkReleSaida_VSetPoint.Checked = False
		End If
	End Sub
	
	
	Private Sub nUpDowEnOffSet_ValueChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles nUpDowEnOffSet.ValueChanged
		
	End Sub
	
	Private Sub Label8_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles lblAssociacao.Click
		
	End Sub
	
	Private Sub optAssSetPointManual_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles optAssSetPointManual.CheckedChanged
		' Choosing the manual set-point option clears the OR boxes, so the save routine writes
		' code 16 for it.
		If (optAssSetPointManual.Checked = True) Then
			gbReleSaida_FunOU.Enabled = False
			chkSaidaRele_EntDig.Checked = False
			chkReleSaida_ValSeg.Checked = False
			chkReleSaida_ModManual.Checked = False
			chkReleSaida_VSetPoint.Checked = False
		End If
	End Sub
End Class
