' Edits the stored configuration of a WUC401 device. The constructor fills the combo boxes from
' the Access databases and then loads the saved values from the equipment's _Config table, where
' each value is keyed by a mnemonic such as TS01, C101 or TR01. Saving runs the other way: each
' control is turned back into a number and written through
' Mod_WUC401.MDBFunInt_UpdateConfigWUC401, and the close button saves before it closes the form.
' Signed values are kept as 16-bit two's complement, so -5 is stored as 65531 and read back as -5,
' and TR01 and C101 each pack two small fields into one number. The selection handlers keep
' control ranges consistent and call frmMain.Sub_IndicarMudanca when a user's choice differs from
' the stored value. Option Compare Text makes the plain string comparisons here ignore case.
Option Compare Text

Imports DAO
Imports System.Data.OleDb

Public Class frmWUC401_Config
   ''' <summary>
   ''' The four control arrays are declared with upper bound 2 but are filled only at indexes 1 and
   ''' 2, so index 0 stays Nothing and the loops over them run 1 To 2.
   ''' </summary>
   Private fcmbCondAlarme(2) As ComboBox
   Private fUpDowHisterese(2) As NumericUpDown
   Private fUpDowTEspera(2) As NumericUpDown
   Private fUpDowSetPoint(2) As NumericUpDown
   ''' <summary>
   ''' Channel number passed to every sls_Business_WUC401 getter; nothing in this class changes it
   ''' from 1.
   ''' </summary>
   Public fintCanal As Integer = 1
   ''' <summary>
   ''' Supplies the stored sensor type, decimal point and indication limits that the handlers
   ''' compare against or fall back on.
   ''' </summary>
   Private sObjBussinesWUC401 As cls_Business_WUC401

   Private Sub frmWUC401_Config_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
      ' Drops the reference so the business object is not kept alive by the closed form.
      sObjBussinesWUC401 = Nothing
   End Sub

   Private Sub frmWUC401_Config_Load(sender As Object, e As EventArgs) Handles MyBase.Load

   End Sub

   Public Sub New()
      ' Created before InitializeComponent because selection handlers such as
      ' cmbTipoSensor_SelectedIndexChanged call into this object as soon as the combos get a
      ' selection.
      sObjBussinesWUC401 = New cls_Business_WUC401()

      InitializeComponent()

      ' Makes the form a child of the main window and makes sure that window is shown.
      Me.MdiParent = frmMain
      frmMain.Show()

      ' The arrays must be filled before Sub_InicializaWUC401, which clears and fills
      ' fcmbCondAlarme(1) and (2); with Nothing there it would fail inside its Try and leave the
      ' rest of the combos empty.
      fcmbCondAlarme(1) = Me.cmbAlarme1
      fcmbCondAlarme(2) = Me.cmbAlarme2
      fUpDowHisterese(1) = Me.nUpDowHisterese1
      fUpDowHisterese(2) = Me.nUpDowHisterese2
      fUpDowTEspera(1) = Me.nUpDowTEspera1
      fUpDowTEspera(2) = Me.nUpDowTEspera2
      fUpDowSetPoint(1) = Me.nUpDowSetPoint1
      fUpDowSetPoint(2) = Me.nUpDowSetPoint2

      ' The order matters: setting SelectedIndex beyond a combo's item count throws, so the lists
      ' must exist before FunBlnUpdateControlsWUC401 selects the stored values, and that throw
      ' would end the loading early with False.
      Sub_InicializaWUC401()
      FunBlnUpdateControlsWUC401()

   End Sub

   ''' <summary>
   ''' Writes the retransmission settings: TR01 for both outputs' range and reference, then the high
   ''' and low limits RM01, RL01, RM02 and RL02. Returns False if any write reports a result of zero
   ''' or less, or if anything throws.
   ''' </summary>
   Public Function FunblnSaveDBCtrlRetrans() As Boolean
      FunblnSaveDBCtrlRetrans = True
      Dim liValor As Int32
      Dim obj As Boolean
      liValor = 0
      obj = False
      Try
         Dim shtMode_Saida1 As Integer
         shtMode_Saida1 = 0
         ' Each output's mode is 2 × range index + reference index while both indexes are 0 or 1,
         ' so range 1 with reference 0 gives 2. Any other combination, such as the "Desabilitado"
         ' range at index 2 or no selection (-1), gives mode 4.
         If cmbTRFaixaS1.SelectedIndex = 0 And cmbTRReferenciaS1.SelectedIndex = 0 Then
            shtMode_Saida1 = 0
         ElseIf cmbTRFaixaS1.SelectedIndex = 0 And cmbTRReferenciaS1.SelectedIndex = 1 Then
            shtMode_Saida1 = 1
         ElseIf cmbTRFaixaS1.SelectedIndex = 1 And cmbTRReferenciaS1.SelectedIndex = 0 Then
            shtMode_Saida1 = 2
         ElseIf cmbTRFaixaS1.SelectedIndex = 1 And cmbTRReferenciaS1.SelectedIndex = 1 Then
            shtMode_Saida1 = 3
         Else
            shtMode_Saida1 = 4
         End If

         Dim shtMode_Saida2 As Integer
         shtMode_Saida2 = 0
         If cmbTRFaixaS2.SelectedIndex = 0 And cmbTRReferenciaS2.SelectedIndex = 0 Then
            shtMode_Saida2 = 0
         ElseIf cmbTRFaixaS2.SelectedIndex = 0 And cmbTRReferenciaS2.SelectedIndex = 1 Then
            shtMode_Saida2 = 1
         ElseIf cmbTRFaixaS2.SelectedIndex = 1 And cmbTRReferenciaS2.SelectedIndex = 0 Then
            shtMode_Saida2 = 2
         ElseIf cmbTRFaixaS2.SelectedIndex = 1 And cmbTRReferenciaS2.SelectedIndex = 1 Then
            shtMode_Saida2 = 3
         Else
            shtMode_Saida2 = 4
         End If
         ' Multiplying by 16 moves output 2's mode into bits 4 to 7, so that the single TR01 value
         ' can hold both outputs.
         shtMode_Saida2 = shtMode_Saida2 * 16


         ' The two fields never overlap, so Or adds them: output 1 in mode 2 and output 2 in mode
         ' 1 give 2 Or 16 = 18.
         liValor = shtMode_Saida1 Or shtMode_Saida2

         ' A failed write only sets the flag; the remaining limits are still written, so a partial
         ' failure can leave some mnemonics updated.
         If Mod_WUC401.MDBFunInt_UpdateConfigWUC401("TR01", liValor) <= 0 Then
            obj = True
         End If


         '    Aplicação do valor da retransmisão baixa e alta

         If nUpDwnLHighS1.Value < 0 Then
            liValor = Convert.ToInt32(65536 - (nUpDwnLHighS1.Value * (-1)))
         Else
            liValor = Convert.ToInt32(nUpDwnLHighS1.Value)
         End If

         If Mod_WUC401.MDBFunInt_UpdateConfigWUC401("RM01", liValor) <= 0 Then
            obj = True
         End If

         If nUpDwnLLowS1.Value < 0 Then
            liValor = Convert.ToInt32(65536 - (nUpDwnLLowS1.Value * (-1)))
         Else
            liValor = Convert.ToInt32(nUpDwnLLowS1.Value)
         End If

         If Mod_WUC401.MDBFunInt_UpdateConfigWUC401("RL01", liValor) <= 0 Then
            obj = True
         End If

         If nUpDwnLHighS2.Value < 0 Then
            liValor = Convert.ToInt32(65536 - (nUpDwnLHighS2.Value * (-1)))
         Else
            liValor = Convert.ToInt32(nUpDwnLHighS2.Value)
         End If

         If Mod_WUC401.MDBFunInt_UpdateConfigWUC401("RM02", liValor) <= 0 Then
            obj = True
         End If

         If nUpDwnLLowS2.Value < 0 Then
            liValor = Convert.ToInt32(65536 - (nUpDwnLLowS2.Value * (-1)))
         Else
            liValor = Convert.ToInt32(nUpDwnLLowS2.Value)
         End If

         If Mod_WUC401.MDBFunInt_UpdateConfigWUC401("RL02", liValor) <= 0 Then
            obj = True
         End If

         ' The flag is checked once at the end, after all five writes have been tried.
         If obj = True Then FunblnSaveDBCtrlRetrans = False

      Catch ex As Exception
         ' An exception skips the remaining writes.
         FunblnSaveDBCtrlRetrans = False
      End Try
   End Function

   ''' <summary>
   ''' Loads TR01 and the four limit mnemonics back into the retransmission controls, the reverse of
   ''' FunblnSaveDBCtrlRetrans. Each value is read from Trab.mdb through
   ''' Mod_DataBase.MDBFunSng_GetValueFromConfig, with -1 taken as "no value", in which case the
   ''' controls keep what they had.
   ''' </summary>
   Public Sub SubUpdateCtrlRetrans()
      ' Função de atualizar os dados de configuração de retransmição

      Dim shtID As Integer = 0
      Dim stridEquip As String = ""
      Dim strquery As String
      Dim liRetorno As Integer

      'Chama a subrotina para pegar o Id do equipamento
      Sub_GetIDandNomeEqui(shtID, stridEquip)
      strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'TR01' ;"
      ' The value returned is stored in an Integer here, so -1 is compared as a whole number.
      liRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
      If liRetorno <> -1 Then
         Dim liValor_Saida1 As Integer
         Dim liValor_Saida2 As Integer
         Dim liValor_Config As Int32

         liValor_Config = liRetorno
         '    Seleciona o tipo de retransmisão escolhido
         liValor_Saida1 = 0
         ' The low four bits are output 1's mode. The table below is the inverse of the one in
         ' FunblnSaveDBCtrlRetrans: mode 2 gives range index 1 and reference index 0.
         liValor_Saida1 = liValor_Config And &HF
         If liValor_Saida1 = 0 Then
            cmbTRFaixaS1.SelectedIndex = 0
            cmbTRReferenciaS1.SelectedIndex = 0
         ElseIf liValor_Saida1 = 1 Then
            cmbTRFaixaS1.SelectedIndex = 0
            cmbTRReferenciaS1.SelectedIndex = 1
         ElseIf liValor_Saida1 = 2 Then
            cmbTRFaixaS1.SelectedIndex = 1
            cmbTRReferenciaS1.SelectedIndex = 0
         ElseIf liValor_Saida1 = 3 Then
            cmbTRFaixaS1.SelectedIndex = 1
            cmbTRReferenciaS1.SelectedIndex = 1
         ElseIf liValor_Saida1 = 4 Then
            ' Mode 4 selects "Desabilitado" and locks the limit boxes. Values 5 to 15 match no
            ' branch and leave the combos as they were.
            cmbTRFaixaS1.SelectedIndex = 2
            cmbTRReferenciaS1.SelectedIndex = 0
            nUpDwnLHighS1.Enabled = False
            nUpDwnLLowS1.Enabled = False
         End If

         ' Dividing by 16 and then masking with &HF picks out the field that
         ' FunblnSaveDBCtrlRetrans placed in bits 4 to 7 for output 2.
         liValor_Config = liValor_Config / 16
         liValor_Saida2 = 0
         liValor_Saida2 = liValor_Config And &HF
         If liValor_Saida2 = 0 Then
            cmbTRFaixaS2.SelectedIndex = 0
            cmbTRReferenciaS2.SelectedIndex = 0
         ElseIf liValor_Saida2 = 1 Then
            cmbTRFaixaS2.SelectedIndex = 0
            cmbTRReferenciaS2.SelectedIndex = 1
         ElseIf liValor_Saida2 = 2 Then
            cmbTRFaixaS2.SelectedIndex = 1
            cmbTRReferenciaS2.SelectedIndex = 0
         ElseIf liValor_Saida2 = 3 Then
            cmbTRFaixaS2.SelectedIndex = 1
            cmbTRReferenciaS2.SelectedIndex = 1
         ElseIf liValor_Saida2 = 4 Then
            cmbTRFaixaS2.SelectedIndex = 2
            cmbTRReferenciaS2.SelectedIndex = 0
            nUpDwnLHighS2.Enabled = False
            nUpDwnLLowS2.Enabled = False

         End If


      End If

      Dim liValor As Int32
      Dim fltRetorno As Single
      ' Verificação da retransmissão high

      liValor = 0
      strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'RM01' ;"
      fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
      ' Each limit goes through the same steps: skip it if missing, cap the number at 65535 so
      ' that CInt stays within 16 bits, then use bit 15 as the sign.
      If fltRetorno <> -1 Then
         ' Capping only affects the bit test below; the value written to the control is still
         ' fltRetorno itself.
         If fltRetorno > 65535 Then
            liValor = 65535
         Else
            liValor = CInt(fltRetorno)
         End If

         ' With bit 15 set, the stored number is the two's complement of a negative value: 65036
         ' gives -(65536 - 65036) = -500. Assigning a value outside the control's Minimum and
         ' Maximum throws here, and this method has no Try.
         If (liValor And &H8000) = &H8000 Then
            nUpDwnLHighS1.Value = (-1) * (65536 - fltRetorno)
         Else
            nUpDwnLHighS1.Value = fltRetorno
         End If
      End If

      liValor = 0
      strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'RL01' ;"
      fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
      If fltRetorno <> -1 Then
         If fltRetorno > 65535 Then
            liValor = 65535
         Else
            liValor = CInt(fltRetorno)
         End If

         If (liValor And &H8000) = &H8000 Then
            nUpDwnLLowS1.Value = (-1) * (65536 - fltRetorno)
         Else
            nUpDwnLLowS1.Value = fltRetorno
         End If
      End If

      liValor = 0
      strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'RM02' ;"
      fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
      If fltRetorno <> -1 Then
         If fltRetorno > 65535 Then
            liValor = 65535
         Else
            liValor = CInt(fltRetorno)
         End If

         If (liValor And &H8000) = &H8000 Then
            nUpDwnLHighS2.Value = (-1) * (65536 - fltRetorno)
         Else
            nUpDwnLHighS2.Value = fltRetorno
         End If
      End If

      liValor = 0
      strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'RL02' ;"
      fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
      If fltRetorno <> -1 Then
         If fltRetorno > 65535 Then
            liValor = 65535
         Else
            liValor = CInt(fltRetorno)
         End If

         If (liValor And &H8000) = &H8000 Then
            nUpDwnLLowS2.Value = (-1) * (65536 - fltRetorno)
            Exit Sub
         End If
         nUpDwnLLowS2.Value = fltRetorno
      End If

   End Sub

   ''' <summary>
   ''' Fills every list control of the form and sets the window title from the equipment found in
   ''' Trab.mdb. It reuses one OleDb connection first for Trab.mdb and then for Constante.mdb. Any
   ''' exception is swallowed, and the alarm grid and toolbar adjustments after the Try run either
   ''' way.
   ''' </summary>
   Public Sub Sub_InicializaWUC401()
      Dim dbLotObj As New OleDbConnection
      Dim dbLotcmd As New OleDbCommand
      Try

         Dim stridioma As String
         ' The language-dependent string returned here is used as a suffix on the CondAlarme
         ' column name, so the alarm conditions are listed in the current language.
         stridioma = GetStrings(392 + gintLanguage)
         Dim strquery As String = Nothing

         dbLotObj.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
         Select Case dbLotObj.State
            Case ConnectionState.Closed
               dbLotObj.Open()
            Case Else
         End Select
         dbLotcmd.Connection = dbLotObj

         Dim shtID As Integer = 0
         Dim stridEquip As String = ""
         Dim nomeEquip As String
         Dim dbLot_reader As OleDbDataReader

         'Chama a subrotina para pegar o Id do equipamento
         Sub_GetIDandNomeEqui(shtID, stridEquip)

         ' Only the first row of Equipamento is read. Its EqId replaces the shtID that
         ' Sub_GetIDandNomeEqui returned, and that EqId drives the queries and the output-2 lists
         ' below.
         strquery = "SELECT * FROM Equipamento ; "
         dbLotcmd.CommandText = strquery
         dbLot_reader = dbLotcmd.ExecuteReader

         dbLot_reader.Read()
         shtID = dbLot_reader("EqId")
         nomeEquip = dbLot_reader("Nome")

         ' Sets the global equipment label as the name, "/V" and the version as an integer, so
         ' name X with Versao 2 gives "X/V2".
         gstrEquip = dbLot_reader("Nome") & "/V" & CType(dbLot_reader("Versao"), Integer)
         dbLot_reader.Close()

         ' The connection is closed before it is pointed at Constante.mdb, because an
         ' OleDbConnection does not allow its ConnectionString to change while it is open.
         dbLotObj.Close()

         dbLotObj.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"


         Select Case dbLotObj.State
            Case ConnectionState.Closed
               dbLotObj.Open()
            Case Else
         End Select
         dbLotcmd.Connection = dbLotObj

         Dim stridModbus_Eqp As String
         stridModbus_Eqp = ""
         stridModbus_Eqp = nomeEquip & "_Modbus"

         ' Copia a tabela Modbus, se necessário

         If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
            Call ModSub_CopiaTabela(stridModbus_Eqp, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", stridModbus_Eqp)
         End If

         '**************************************************************************************************
         ' Inicialização dos componentes #1 Nome  cmbTipoSensor =========================================================================================================
         '**************************************************************************************************
         cmbTipoSensor.Items.Clear()
         ' Rows are ordered by TipoSensor, so a sensor's position in the combo serves as its type
         ' code. Sub_HabilitaIndMinEIndMax and the save depend on this, because they treat
         ' SelectedIndex as TipoSensor; a row with a null NomeSensor is skipped and shifts the
         ' positions of the rows after it.
         strquery = "SELECT * FROM [Equip_Detail] WHERE Index = " & shtID & " ORDER BY TipoSensor ASC "
         dbLotcmd.CommandText = strquery
         dbLot_reader = dbLotcmd.ExecuteReader

         Do While dbLot_reader.Read = True
            If IsDBNull(dbLot_reader("NomeSensor")) = False Then
               cmbTipoSensor.Items.Add(dbLot_reader("NomeSensor"))
            End If
         Loop

         dbLot_reader.Close()


         '**************************************************************************************************
         ' Inicialização dos componentes #2 Nome  cmbPontoDecimal  =====================================================================================================
         '**************************************************************************************************
         cmbPontoDecimal.Items.Clear()
         ' The position of a format in this list is read elsewhere as the number of decimal
         ' places, from 0 to 3, which sets both a control's range and its step.
         strquery = "SELECT * FROM Ponto_Decimal ; "
         dbLotcmd.CommandText = strquery
         Dim db_temp_reader As OleDbDataReader
         db_temp_reader = dbLotcmd.ExecuteReader
         Do While db_temp_reader.Read = True
            If IsDBNull(db_temp_reader("Formato")) = False Then
               cmbPontoDecimal.Items.Add(db_temp_reader("Formato"))
            End If
         Loop
         db_temp_reader.Close()

         '**************************************************************************************************
         ' Inicialização dos componentes #4 Nome cmbAlarme(1)  e cmbAlarme(2)   =======================================================================================
         '**************************************************************************************************
         strquery = "SELECT * FROM CAlarme ; "
         dbLotcmd.CommandText = strquery
         fcmbCondAlarme(1).Items.Clear()
         fcmbCondAlarme(2).Items.Clear()
         db_temp_reader = dbLotcmd.ExecuteReader
         Do While db_temp_reader.Read = True
            ' Both alarm combos get the same list. FunBlnSalvarConfigDB_WUC401 packs each alarm's
            ' index into two bits of C101.
            If IsDBNull(db_temp_reader("CondAlarme" + stridioma)) = False Then
               fcmbCondAlarme(1).Items.Add(db_temp_reader("CondAlarme" + stridioma))
               fcmbCondAlarme(2).Items.Add(db_temp_reader("CondAlarme" + stridioma))
            End If
         Loop
         db_temp_reader.Close()

         ' Tratar modo de saída
         cmbTRFaixaS1.Items.Clear()
         ' Item order is part of the stored format: indexes 0 and 1 feed the mode table in
         ' FunblnSaveDBCtrlRetrans, and index 2 ("Desabilitado") maps to mode 4.
         cmbTRFaixaS1.Items.Add("0-20 mA/0-10 V")
         cmbTRFaixaS1.Items.Add("4-20 mA/2-10 V")
         cmbTRFaixaS1.Items.Add("Desabilitado")

         ' Tratar referência
         cmbTRReferenciaS1.Items.Clear()
         ' Reference index 1 is the choice that enables the high and low limit boxes in the
         ' reference handlers.
         cmbTRReferenciaS1.Items.Add(GetStrings(18 + gintLanguage))
         cmbTRReferenciaS1.Items.Add(GetStrings(19 + gintLanguage))

         ' Tratar low e high
         nUpDwnLHighS1.Enabled = False
         ' The limits start locked; the range and reference handlers unlock them when reference
         ' index 1 is chosen.
         nUpDwnLLowS1.Enabled = False


         '    Tratar modo de saída C2 ----------------------------------------------------------------------------------------------------------

         cmbTRFaixaS2.Items.Clear()
         ' The output-2 list depends on EqId: 12 and 14 get current ranges, 13 and 15 get voltage
         ' ranges. For any other id only "Desabilitado" is added, at index 0.
         If shtID = 12 Or shtID = 14 Then
            cmbTRFaixaS2.Items.Add("0-20 mA")
            cmbTRFaixaS2.Items.Add("4-20 mA")
         ElseIf shtID = 13 Or shtID = 15 Then
            cmbTRFaixaS2.Items.Add("0-10 V")
            cmbTRFaixaS2.Items.Add("2-10 V")
         End If
         cmbTRFaixaS2.Items.Add("Desabilitado")

         ' Tratar referência
         cmbTRReferenciaS2.Items.Clear()
         cmbTRReferenciaS2.Items.Add(GetStrings(18 + gintLanguage))
         cmbTRReferenciaS2.Items.Add(GetStrings(19 + gintLanguage))

         '    Tratar low e high
         nUpDwnLHighS2.Enabled = False
         nUpDwnLLowS2.Enabled = False

         '    Fechar o dosbjeto dbLot, pois ja foi inicializado todos os componentes
         dbLotObj.Close()
         ' Disposing here and again in Finally is harmless, since Dispose may be called more than
         ' once on these objects.
         dbLotObj.Dispose()
         dbLotcmd.Dispose()

         ' Ids 12, 13 and 14 each have their own title, and every other id falls to the last
         ' branch.
         If shtID = 12 Then
            Me.Text = "WUC401_AI"
         ElseIf shtID = 13 Then
            Me.Text = "WUC401_AV"
         ElseIf shtID = 14 Then
            Me.Text = "WUC401_BI"
         Else : Me.Text = "WUC401_BV"
         End If

      Catch ex As Exception

      Finally
         ' Finally also runs after a failure, so the connection and command are released on every
         ' path.
         dbLotcmd.Dispose()
         dbLotObj.Dispose()
      End Try
      ' The alarm grid and the main menu state are set even if loading the lists failed.
      Call Sub_AtualizaGridAlarmeWUC401()

      frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
      frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

   End Sub

   ''' <summary>
   ''' Adds one row to dgViewSaida that shows whether each of the two alarm outputs is active,
   ''' decoded from the MA12 value. Each call adds a row and does not clear the ones before it.
   ''' </summary>
   Public Sub Sub_AtualizaGridAlarmeWUC401()
      Dim strCanal, strSaida1_alm, strSaida2_alm As String
      Dim intCont As Integer
      strCanal = ""
      intCont = 0
      strSaida1_alm = ""
      strSaida2_alm = ""


      Dim dbLotObj As OleDbConnection
      dbLotObj = New OleDbConnection
      Dim dbLotcmd As New OleDbCommand
      Dim dbLot_Temp_Reader As OleDbDataReader
      Dim strquery As String
      Dim State As ConnectionState


      Try
         dbLotObj.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
         State = dbLotObj.State
         Select Case dbLotObj.State
            Case ConnectionState.Closed
               dbLotObj.Open()
            Case Else
         End Select
         dbLotcmd.Connection = dbLotObj

         Dim shtID As Integer = 0
         Dim stridEquip As String = ""

         'Chama a subrotina para pegar o Id do equipamento
         Sub_GetIDandNomeEqui(shtID, stridEquip)

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico =  'MA12' ;"
         dbLotcmd.CommandText = strquery
         dbLot_Temp_Reader = dbLotcmd.ExecuteReader
         ' The result of Read is not checked. If there is no MA12 row, reading Valor throws and
         ' the Catch shows the error box.
         dbLot_Temp_Reader.Read()

         If IsDBNull(dbLot_Temp_Reader("Valor")) = False Then
            ' The MA12 codes are decoded as follows: 0 shows string 90 for output 1 and 89 for
            ' output 2, 1 is the reverse, 2 is 90 for both and 3 is 89 for both. Any other number
            ' leaves both cells empty.
            Select Case (dbLot_Temp_Reader.Item("Valor"))

               Case 0
                  strSaida1_alm = GetStrings(90 + gintLanguage)
                  strSaida2_alm = GetStrings(89 + gintLanguage)
               Case 1
                  strSaida1_alm = GetStrings(89 + gintLanguage)
                  strSaida2_alm = GetStrings(90 + gintLanguage)
               Case 2
                  strSaida1_alm = GetStrings(90 + gintLanguage)
                  strSaida2_alm = GetStrings(90 + gintLanguage)
               Case 3
                  strSaida1_alm = GetStrings(89 + gintLanguage)
                  strSaida2_alm = GetStrings(89 + gintLanguage)
            End Select
         Else
            ' Colocar como padrão que todas estão ativas
            strSaida1_alm = GetStrings(89 + gintLanguage)
            strSaida2_alm = GetStrings(89 + gintLanguage)
         End If

         intCont = intCont + 1
         ' The channel label is the localized text followed by the counter, which is 1 here.
         strCanal = GetStrings(92 + gintLanguage) & CStr(intCont)
         Dim itemAlarme1() As String = New String() {strCanal, strSaida1_alm, strSaida2_alm}
         dgViewSaida.Rows.Add(itemAlarme1)
         dbLot_Temp_Reader.Close()
         dbLotObj.Close()
         dbLotObj.Dispose()
         dbLotcmd.Dispose()

         ' Desenhar na coluna 1 sem possibilidade de mudança
         dgViewSaida.Columns(0).ReadOnly = True
      Catch ex As Exception
         MsgBox("Error unexpected.", MsgBoxStyle.Critical)
         ' State holds the value taken before Open, which is Closed for a new connection, so a
         ' connection this method opened is closed after a failure.
         If (State = ConnectionState.Closed) Then
            dbLotObj.Close()
         End If
      End Try

   End Sub

   ''' <summary>
   ''' Loads every stored setting into the controls, one mnemonic at a time, and uses a default when
   ''' a value is missing (-1). The order matters because setting the sensor and decimal-point
   ''' combos fires handlers that change the ranges and values of other controls. It returns False
   ''' if anything throws and skips whatever was left, including the retransmission controls.
   ''' </summary>
   Public Function FunBlnUpdateControlsWUC401() As Boolean
      Dim strquery As String
      Dim fltRetorno As Single
      Dim bytTemp11 As Byte

      Try

         FunBlnUpdateControlsWUC401 = True

         strquery = Nothing
         fltRetorno = 0

         Dim shtID As Integer = 0
         Dim stridEquip As String = ""

         'Chama a subrotina para pegar o Id do equipamento
         Sub_GetIDandNomeEqui(shtID, stridEquip)

         ' 1a. passo => Preencher o tipo de sensor
         '   Tipo do sensor
         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'TS01' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            ' Setting the index fires cmbTipoSensor_SelectedIndexChanged, which may force the
            ' decimal-point index and reset ranges. For that reason PD01 and the limits are
            ' applied after this.
            cmbTipoSensor.SelectedIndex = CInt(fltRetorno)
         Else
            cmbTipoSensor.SelectedIndex = 0
         End If

         ' 2a passo, selecionar uma condição de alarme do banco de dados.
         '   Tipo do sensor

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'OF01' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            ' Values above 32768 are taken as 16-bit two's complement negatives: 65531 gives -5.
            ' The inner Try falls back to 0 when the value lies outside the control's current
            ' range.
            If fltRetorno > 32768 Then
               nUpDowOffSet.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUpDowOffSet.Value = fltRetorno
               Catch ex As Exception
                  nUpDowOffSet.Value = 0
               End Try

            End If
         Else
            nUpDowOffSet.Value = 0
         End If

         'Tipo do Ponto Decimal
         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'PD01' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            ' The stored decimal point is applied after the sensor type so that it overrides any
            ' index the sensor handler forced. Its own handler then sets the ranges that IH01,
            ' IL01 and the setpoints below must fit into.
            cmbPontoDecimal.SelectedIndex = CInt(fltRetorno)
         Else
            cmbPontoDecimal.SelectedIndex = 0
         End If

         ' Trecho para tratar os dados do IndMax e IndMin
         ' IndMax --------------------------------------------------------------------------------
         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'IH01' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            If fltRetorno > 32768 Then
               nUpDowIndMax.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUpDowIndMax.Value = fltRetorno
               Catch ex As Exception
                  nUpDowIndMax.Value = 0
               End Try
            End If
         Else
            ' Without a stored IH01, the upper indication limit defaults to 1000, while the other
            ' numeric controls default to 0.
            nUpDowIndMax.Value = 1000
         End If

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'IL01' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            If fltRetorno > 32768 Then
               nUpDowIndMin.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUpDowIndMin.Value = fltRetorno
               Catch ex As Exception
                  nUpDowIndMin.Value = 0
               End Try
            End If
         Else
            nUpDowIndMin.Value = 0
         End If

         ' 2a passo, selecionar uma condição de alarme do banco de dados.
         ' --------------------------------------- Condicoes de alarme -----------------------------------------
         ' Ler condição de alarme para os 2 alarmes desde 0 ate 3

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'C101' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")

         bytTemp11 = 0
         If fltRetorno <> -1 Then
            ' C101 holds alarm 1's condition in bits 0 and 1 and alarm 2's in bits 2 and 3. Stored
            ' 14 gives 14 And 3 = 2 for alarm 1 and (14 And 12) / 4 = 3 for alarm 2.
            bytTemp11 = fltRetorno And &H3
            fcmbCondAlarme(1).SelectedIndex = bytTemp11

            bytTemp11 = fltRetorno And &HC
            bytTemp11 = bytTemp11 / 4
            fcmbCondAlarme(2).SelectedIndex = bytTemp11
         Else
            fcmbCondAlarme(1).SelectedIndex = 0
            fcmbCondAlarme(2).SelectedIndex = 0
         End If

         ' Ler as histereses de A1 até A4 (de 0 a 3) 0 = A1 H1 etc... --------------------------------------
         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'H101' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            If fltRetorno > 32768 Then
               nUpDowHisterese1.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUpDowHisterese1.Value = fltRetorno
               Catch ex As Exception
                  nUpDowHisterese1.Value = 0
               End Try
            End If
         Else
            nUpDowHisterese1.Value = 0
         End If

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'H201' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            If fltRetorno > 32768 Then
               nUpDowHisterese2.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUpDowHisterese2.Value = fltRetorno
               Catch ex As Exception
                  nUpDowHisterese2.Value = 0
               End Try
            End If
         Else
            nUpDowHisterese2.Value = 0
         End If

         ' Ler os tempos de espera de A1 até A4 (de 0 a 3) 0 = A1 T1 etc...
         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'T101' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            If fltRetorno > 32768 Then
               nUpDowTEspera1.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUpDowTEspera1.Value = fltRetorno
               Catch ex As Exception
                  nUpDowTEspera1.Value = 0
               End Try
            End If
         Else
            nUpDowTEspera1.Value = 0
         End If

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'T201' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            If fltRetorno > 32768 Then
               nUpDowTEspera2.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUpDowTEspera2.Value = fltRetorno
               Catch ex As Exception
                  nUpDowTEspera2.Value = 0
               End Try
            End If
         Else
            nUpDowTEspera2.Value = 0
         End If

         ' Ler os setpoint de A1 até A4 (de 0 a 3) 0 = A1 S1 etc...

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'S101' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            If fltRetorno > 32768 Then
               nUpDowSetPoint1.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUpDowSetPoint1.Value = fltRetorno
               Catch ex As Exception
                  nUpDowSetPoint1.Value = 0
               End Try
            End If
         Else
            nUpDowSetPoint1.Value = 0
         End If

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'S201' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            If fltRetorno > 32768 Then
               nUpDowSetPoint2.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUpDowSetPoint2.Value = fltRetorno
               Catch ex As Exception
                  nUpDowSetPoint2.Value = 0
               End Try
            End If
         Else
            nUpDowSetPoint2.Value = 0
         End If

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'FREQ1' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            ' FREQ1 is neither sign-decoded nor guarded. A value outside the control's range
            ' throws to the outer Catch, which returns False and skips FILIN and
            ' SubUpdateCtrlRetrans.
            nUDEntradaFreq.Value = fltRetorno
         Else
            nUDEntradaFreq.Value = 0
         End If

         strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'FILIN' ;"
         fltRetorno = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
         If fltRetorno <> -1 Then
            If fltRetorno > 32768 Then
               nUDFiltroEntrada.Value = (-1) * (65536 - fltRetorno)
            Else
               Try
                  nUDFiltroEntrada.Value = fltRetorno
               Catch ex As Exception
                  nUDFiltroEntrada.Value = 0
               End Try
            End If
         Else
            nUDFiltroEntrada.Value = 0
         End If

         ' The retransmission controls are loaded last, and their own reads are not protected by
         ' this method's Try.
         Call SubUpdateCtrlRetrans()


      Catch ex As Exception
         FunBlnUpdateControlsWUC401 = False
      End Try
   End Function
   ''' <summary>
   ''' Writes every control back to its mnemonic in the opposite order to
   ''' FunBlnUpdateControlsWUC401, and ends with FunblnSaveDBCtrlRetrans. Only that last step
   ''' decides the result; the outcome of every other write is discarded.
   ''' </summary>
   Public Function FunBlnSalvarConfigDB_WUC401() As Boolean
      Dim stcByteConfig As Single
      Dim fltValor As Single

      Dim shtID As Integer = 0
      Dim stridEquip As String = ""

      'Chama a subrotina para pegar o Id do equipamento
      Sub_GetIDandNomeEqui(shtID, stridEquip)

      '**************************************************************************************************
      ' Atualização dos componentes #1 Nome  cmdTipoSensor
      '**************************************************************************************************
      stcByteConfig = cmbTipoSensor.SelectedIndex
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("TS01", stcByteConfig)


      ''''''''''''''''''  Valor do OFFSET
      If nUpDowOffSet.Value < 0 Then
         ' Negative values are stored as 65536 minus their magnitude, the form that
         ' FunBlnUpdateControlsWUC401 decodes with its > 32768 test: -5 is stored as 65531.
         fltValor = Convert.ToSingle(65536 - (nUpDowOffSet.Value * (-1)))
      Else
         fltValor = Convert.ToSingle(nUpDowOffSet.Value)
      End If
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("OF01", fltValor)

      '**************************************************************************************************
      ' Atualização dos componentes #2 Nome  cmbPontoDecimal
      '**************************************************************************************************
      stcByteConfig = cmbPontoDecimal.SelectedIndex
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("PD01", stcByteConfig)


      ' Trecho para tratar os dados do IndMax e IndMin
      ' IndMax --------------------------------------------------------------------------------
      If nUpDowIndMax.Value < 0 Then
         fltValor = Convert.ToSingle(65536 - (nUpDowIndMax.Value * (-1)))
      Else
         fltValor = Convert.ToSingle(nUpDowIndMax.Value)
      End If
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("IH01", fltValor)

      'IndMin ----------------------------------------------------------------------------------------
      If nUpDowIndMin.Value < 0 Then
         fltValor = Convert.ToSingle(65536 - (nUpDowIndMin.Value * (-1)))
      Else
         fltValor = Convert.ToSingle(nUpDowIndMin.Value)
      End If
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("IL01", fltValor)

      '**************************************************************************************************
      ' Atualização das condições de alarme dos componentes #5 para todos os canais,  ComboX =cmbAlarme(1) e cmbAlarme(2)
      '**************************************************************************************************

      Dim byteTemp11 As Byte
      byteTemp11 = 0
      stcByteConfig = fcmbCondAlarme(1).SelectedIndex
      ' Alarm 2's index is multiplied by 4 so that it lands in bits 2 and 3, next to alarm 1 in
      ' bits 0 and 1: indexes 2 and 3 give 2 Or 12 = 14.
      byteTemp11 = fcmbCondAlarme(2).SelectedIndex
      byteTemp11 = byteTemp11 * 4
      stcByteConfig = stcByteConfig Or byteTemp11
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("C101", stcByteConfig)

      ' Grava as histereses dos alarmes A1..A4
      ' Trecho para tratar os dados do Histerese 1
      If nUpDowHisterese1.Value < 0 Then
         fltValor = Convert.ToSingle(65536 - (nUpDowHisterese1.Value * (-1)))
      Else
         fltValor = Convert.ToSingle(nUpDowHisterese1.Value)
      End If
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("H101", fltValor)

      If nUpDowHisterese2.Value < 0 Then
         fltValor = Convert.ToSingle(65536 - (nUpDowHisterese2.Value * (-1)))
      Else
         fltValor = Convert.ToSingle(nUpDowHisterese2.Value)
      End If
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("H201", fltValor)

      ' The wait times are written as they are, without the negative encoding that the histereses
      ' and setpoints get.
      fltValor = Convert.ToSingle(nUpDowTEspera1.Value)
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("T101", fltValor)

      fltValor = Convert.ToSingle(nUpDowTEspera2.Value)
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("T201", fltValor)

      ' Grava os setpoint dos alarmes A1..A4
      If nUpDowSetPoint1.Value < 0 Then
         fltValor = Convert.ToSingle(65536 - (nUpDowSetPoint1.Value * (-1)))
      Else
         fltValor = Convert.ToSingle(nUpDowSetPoint1.Value)
      End If
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("S101", fltValor)

      If nUpDowSetPoint2.Value < 0 Then
         fltValor = Convert.ToSingle(65536 - (nUpDowSetPoint2.Value * (-1)))
      Else
         fltValor = Convert.ToSingle(nUpDowSetPoint2.Value)
      End If

      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("S201", fltValor)

      fltValor = Convert.ToSingle(nUDEntradaFreq.Value)
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("FREQ1", fltValor)

      ' Gravar as informações do GRID  MA12=SSSS
      Dim strtmp1 As String
      Dim strtmp2 As String
      Dim intloop As Integer
      strtmp1 = ""
      strtmp2 = ""
      intloop = 0

      ' fltValor is overwritten for each row, so only the code of the last grid row is written to
      ' MA12 below.
      For intloop = 0 To dgViewSaida.Rows.Count - 1
         ' Grava as situações das saídas de alarme
         strtmp1 = dgViewSaida.Rows.Item(intloop).Cells(1).Value
         strtmp2 = dgViewSaida.Rows.Item(intloop).Cells(2).Value
         ' The cell texts are compared with the localized strings 89 and 90. The pair 90/89 gives
         ' 0, 89/90 gives 1, 90/90 gives 2, and any other pair, including 89/89, ends with 3,
         ' which is the reverse of the decoding in Sub_AtualizaGridAlarmeWUC401.
         If StrComp(strtmp1, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 And StrComp(strtmp2, GetStrings(89 + gintLanguage), CompareMethod.Text) = 0 Then
            fltValor = 0
         ElseIf StrComp(strtmp1, GetStrings(89 + gintLanguage), CompareMethod.Text) = 0 And StrComp(strtmp2, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
            fltValor = 1
         ElseIf StrComp(strtmp1, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 And StrComp(strtmp2, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
            fltValor = 2
         ElseIf StrComp(strtmp1, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 And StrComp(strtmp2, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
            fltValor = 3
         Else
            fltValor = 3
         End If
      Next intloop


      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("MA12", fltValor)

      fltValor = Convert.ToSingle(nUDFiltroEntrada.Value)
      Call Mod_WUC401.MDBFunInt_UpdateConfigWUC401("FILIN", fltValor)

      ' The retransmission settings are written last, and their result is the only one this method
      ' reports.
      If Not FunblnSaveDBCtrlRetrans() Then

         Return False
      End If

      Return True
   End Function
   Private Sub cmdfechar_Click(sender As Object, e As EventArgs) Handles cmdfechar.Click
      ' The result is ignored, so the form closes even when a write failed.
      FunBlnSalvarConfigDB_WUC401()
      Me.Close()
   End Sub

   Private Sub cmbTipoSensor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
      ' Tratamento para evitar digitacao com o teclado
      e.KeyChar = String.Empty
   End Sub
   Private Sub cmbTipoSensor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
      ' The limits and enabled states for the new sensor type are applied first. This can change
      ' the decimal point, and the decimal-point handler then resets ranges in turn.
      Call Sub_HabilitaIndMinEIndMax()
      Select Case cmbTipoSensor.SelectedIndex


         ' Sensor type 16 is the only one that enables the frequency group.
         Case 16
            gbFreqMax.Enabled = True
         Case Else
            gbFreqMax.Enabled = False

      End Select

      Select Case cmbTipoSensor.SelectedIndex
         ' For type 18 the two indication limits are relabelled TP and TC; every other type uses
         ' engineering-unit labels.
         Case 18
            lblIndicMax.Text = "TP:"
            lblIndicacaoMin.Text = "TC:"

         Case Else
            lblIndicMax.Text = "Un Eng Max:"
            lblIndicacaoMin.Text = "Un Eng Min:"
      End Select

      ' A change is signalled only when the selection differs from the business object's stored
      ' type and a file is open or has been saved.
      If cmbTipoSensor.SelectedIndex <> (sObjBussinesWUC401.get_GetTipoSensor(fintCanal)) Then
         If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
         End If
      End If
   End Sub

   ''' <summary>
   ''' Reads the Equip_Detail row for this equipment and the selected sensor type through the DAO
   ''' database gdbConst. From that row it picks the decimal point, the indication ranges and
   ''' limits, and which controls may be edited. If no row matches, it shows the localized error and
   ''' changes nothing.
   ''' </summary>
   Private Sub Sub_HabilitaIndMinEIndMax()
      Dim shtID As Integer = 0
      Dim stridEquip As String = ""
      Dim stridcanal As Integer
      Dim Strquery As String

      Dim rs As Recordset
      'Chama a subrotina para pegar o Id do equipamento
      sub_GetIDandNomeEqui(shtID, stridEquip)
      stridcanal = fintCanal
      ' Tratar a configuracao para o Canal 1 e canal 2 dependendo da versão

      Strquery = "SELECT * FROM [Equip_Detail] WHERE Index = " & shtID & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
      ' Abre um recordset a partir da lista equip_detail
      rs = gdbConst.OpenRecordset(Strquery, RecordsetTypeEnum.dbOpenDynaset)
      If Not rs.EOF Then

         ' Some sensor types force the decimal point: type 8 uses index 1, and types 0 to 7, 14
         ' and 16 use index 0. Any other type keeps the current index. A change here fires
         ' cmbPontoDecimal_SelectedIndexChanged.
         If rs.Fields("TipoSensor").Value = 8 Then
            cmbPontoDecimal.SelectedIndex = 1
         ElseIf rs.Fields("TipoSensor").Value >= 0 And rs.Fields("TipoSensor").Value <= 7 Then
            cmbPontoDecimal.SelectedIndex = 0
         ElseIf rs.Fields("TipoSensor").Value = 14 Then
            cmbPontoDecimal.SelectedIndex = 0
         ElseIf rs.Fields("TipoSensor").Value = 16 Then
            cmbPontoDecimal.SelectedIndex = 0
         End If

         ' Verificar o tipo do Ponto Decimal selecionado

         Dim shtFator As Int32
         Dim bytPontoDecimal As Int32
         shtFator = 0
         bytPontoDecimal = 0


         ' Each extra decimal place divides the range by ten and multiplies the scale factor by
         ' ten: index 2 allows -300 to 300 with factor 100. Any other index keeps the current
         ' range with factor 1.
         Select Case cmbPontoDecimal.SelectedIndex

            Case 0
               nUpDowIndMax.Maximum = 30000
               nUpDowIndMax.Minimum = -30000
               nUpDowIndMin.Maximum = 30000
               nUpDowIndMin.Minimum = -30000
               bytPontoDecimal = 0
               shtFator = 1
            Case 1
               nUpDowIndMax.Maximum = 3000
               nUpDowIndMax.Minimum = -3000
               nUpDowIndMin.Maximum = 3000
               nUpDowIndMin.Minimum = -3000
               bytPontoDecimal = 1
               shtFator = 10
            Case 2
               nUpDowIndMax.Maximum = 300
               nUpDowIndMax.Minimum = -300
               nUpDowIndMin.Maximum = 300
               nUpDowIndMin.Minimum = -300
               bytPontoDecimal = 2
               shtFator = 100
            Case 3
               nUpDowIndMax.Maximum = 30
               nUpDowIndMax.Minimum = -30
               nUpDowIndMin.Maximum = 30
               nUpDowIndMin.Minimum = -30
               bytPontoDecimal = 3
               shtFator = 1000
            Case Else
               shtFator = 1
         End Select

         ' TipoSensor  TipoSaida  EstadoDecimal Limites depende da mudança do Ponto decimal, Hist e Offset

         Dim dbl_TempLim As Single
         dbl_TempLim = 0

         ' Type 8 is forced to one decimal place above, yet its table limits are used without
         ' scaling.
         If rs.Fields("TipoSensor").Value = 8 Then
            shtFator = 1
         End If

         ' When the row does not allow editing, the limits come from the table's ValorMaximo and
         ' ValorMinimo, scaled by the factor, or else from the business object.
         If rs.Fields("Alterar").Value = False Then

            If IsDBNull(rs.Fields("ValorMaximo").Value) = False Then
               ' The table value is divided by the factor, so ValorMaximo 25000 at index 2 gives
               ' 250, and a result above the control's Maximum is capped there.
               dbl_TempLim = rs.Fields("ValorMaximo").Value / shtFator
               If dbl_TempLim > nUpDowIndMax.Maximum Then
                  nUpDowIndMax.Value = nUpDowIndMax.Maximum
               Else
                  nUpDowIndMax.Value = dbl_TempLim
               End If
            Else
               ' Without a table maximum, the value stored in the business object is decoded with
               ' bit 15 as the sign: 65036 gives -500.
               If (sObjBussinesWUC401.get_GetIndMax(fintCanal) And &H8000) = &H8000 Then
                  nUpDowIndMax.Value = -1 * (65536 - sObjBussinesWUC401.get_GetIndMax(fintCanal))
               Else
                  nUpDowIndMax.Value = sObjBussinesWUC401.get_GetIndMax(fintCanal)
               End If
            End If
            nUpDowIndMax.DecimalPlaces = bytPontoDecimal


            If IsDBNull(rs.Fields("ValorMinimo").Value) = False Then
               ' The table minimum is scaled the same way, and a result below the control's
               ' Minimum is raised to it.
               dbl_TempLim = rs.Fields("ValorMinimo").Value / shtFator
               If dbl_TempLim < nUpDowIndMin.Minimum Then
                  nUpDowIndMin.Value = nUpDowIndMin.Minimum
               Else
                  nUpDowIndMin.Value = dbl_TempLim
               End If
            Else
               If (sObjBussinesWUC401.get_GetIndMin(fintCanal) And &H8000) = &H8000 Then
                  nUpDowIndMin.Value = -1 * (65536 - sObjBussinesWUC401.get_GetIndMin(fintCanal))
               Else
                  nUpDowIndMin.Value = sObjBussinesWUC401.get_GetIndMin(fintCanal)
               End If
            End If
            nUpDowIndMin.DecimalPlaces = bytPontoDecimal
         End If

         ' Verifica se é configuração de entrada da digital.
         If rs.Fields("Alterar").Value = True Then
            nUpDowIndMin.Enabled = True
            nUpDowIndMax.Enabled = True
            cmbPontoDecimal.Enabled = True
            nUpDowOffSet.Enabled = True
         Else
            nUpDowIndMin.Enabled = False
            nUpDowIndMax.Enabled = False
            cmbPontoDecimal.Enabled = False
            If rs.Fields("TipoSensor").Value = 14 Or rs.Fields("TipoSensor").Value = 15 Then
               nUpDowOffSet.Enabled = False
            Else
               nUpDowOffSet.Enabled = True
            End If
         End If

         ' Trecho para desabilitar os elementos de alarme caso tipo de sensor seja Rele

         If rs.Fields("TipoSensor").Value = 15 Then
            gbAlarme1.Enabled = False
            gbAlarme2.Enabled = False
         Else
            gbAlarme1.Enabled = True
            gbAlarme2.Enabled = True

         End If


      Else
         MsgBox(GetStrings(224 + gintLanguage), vbCritical, Nothing)
      End If
      ' The recordset is closed both after a matching row and after the error message.
      rs.Close()
   End Sub



   Private Sub cmbPontoDecimal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
      ' Tratamento para evitar digitacao com o teclado
      e.KeyChar = String.Empty
   End Sub

   ' Atualiza os limites (IndMin e IndMax), Offset, histereses e setpoints
   Private Sub cmbPontoDecimal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
      Dim intLoop As Integer
      intLoop = 0

      Dim rs As Recordset
      Dim Strquery As String
      Dim intIndVal As Integer
      Dim intIndMin As Integer
      Dim sng1 As Single
      Dim shtContIncremento As Integer
      Dim shtID As Integer = 0
      Dim stridEquip As String = ""

      'Chama a subrotina para pegar o Id do equipamento
      sub_GetIDandNomeEqui(shtID, stridEquip)

      ' A new Integer starts at 0; the value is overwritten at once by the selected sensor index.
      Dim intTipoSensor As New Integer

      intTipoSensor = cmbTipoSensor.SelectedIndex

      '    Leio os dados da equip_detail
      Strquery = "SELECT * FROM Equip_Detail WHERE Index = " & shtID & " AND TipoSensor = " & intTipoSensor & ";"
      'Lê a partir do recordset, Equip_Detail
      rs = gdbConst.OpenRecordset(Strquery, RecordsetTypeEnum.dbOpenDynaset)
      ' If either IndMax or IndMin is null, the handler leaves every control as it was. If no row
      ' is found, both bounds stay 0 and the ranges below collapse to zero.
      If Not rs.EOF Then
         If IsDBNull(rs.Fields("IndMax").Value) = False Then
            intIndVal = rs.Fields("IndMax").Value
         Else
            rs.Close()
            Exit Sub
         End If

         If IsDBNull(rs.Fields("IndMin").Value) = False Then
            intIndMin = rs.Fields("IndMin").Value
         Else
            rs.Close()
            Exit Sub
         End If
      End If
      rs.Close()
      shtContIncremento = 0 'controla o valor do incremento usado nos nUpDow's

      Dim shtFatorPontoDecimal As Int32
      shtFatorPontoDecimal = 0

      'Verifica o valor do ponto decimal selecionado so ComBox  cmbPontoDecimal
      Select Case cmbPontoDecimal.SelectedIndex
         ' Each case divides the table bounds by ten to the power of the decimal places and sets
         ' the step to its reciprocal: IndMax 30000 at index 2 gives 300, with step 0.01 and two
         ' decimal places. The quotient is stored back into an Integer.
         Case 0
            shtFatorPontoDecimal = 1
            intIndVal = intIndVal / shtFatorPontoDecimal
            intIndMin = intIndMin / shtFatorPontoDecimal
            sng1 = 1 / shtFatorPontoDecimal
            shtContIncremento = 0
         Case 1
            shtFatorPontoDecimal = 10
            intIndVal = intIndVal / shtFatorPontoDecimal
            intIndMin = intIndMin / shtFatorPontoDecimal
            sng1 = 1 / shtFatorPontoDecimal
            shtContIncremento = 1
         Case 2
            shtFatorPontoDecimal = 100
            intIndVal = intIndVal / shtFatorPontoDecimal
            intIndMin = intIndMin / shtFatorPontoDecimal
            sng1 = 1 / shtFatorPontoDecimal
            shtContIncremento = 2
         Case 3
            shtFatorPontoDecimal = 1000
            intIndVal = intIndVal / shtFatorPontoDecimal
            intIndMin = intIndMin / shtFatorPontoDecimal
            sng1 = 1 / shtFatorPontoDecimal
            shtContIncremento = 3
      End Select


      ' Each value is checked against the new bounds before Maximum and Minimum are changed, so an
      ' out-of-range offset becomes 0 rather than being pulled to the nearest bound.
      If (nUpDowOffSet.Value > intIndVal) Or (nUpDowOffSet.Value < intIndMin) Then
         nUpDowOffSet.Value = 0
      End If

      nUpDowOffSet.Maximum = intIndVal
      nUpDowOffSet.Minimum = intIndMin
      nUpDowOffSet.Increment = sng1
      nUpDowOffSet.DecimalPlaces = shtContIncremento

      ' An upper indication limit outside the new bounds is set to the new maximum.
      If (nUpDowIndMax.Value > intIndVal) Or (nUpDowIndMax.Value < intIndMin) Then
         nUpDowIndMax.Value = intIndVal
      End If

      nUpDowIndMax.Maximum = intIndVal
      nUpDowIndMax.Minimum = intIndMin
      nUpDowIndMax.Increment = sng1
      nUpDowIndMax.DecimalPlaces = shtContIncremento

      If (nUpDowIndMin.Value > intIndVal) Or (nUpDowIndMin.Value < intIndMin) Then
         nUpDowIndMin.Value = intIndVal
      End If

      nUpDowIndMin.Maximum = intIndVal
      nUpDowIndMin.Minimum = intIndMin
      nUpDowIndMin.Increment = sng1
      nUpDowIndMin.DecimalPlaces = shtContIncremento

      ' Laço para setar os limites dos valores das histereses de A1 a A4
      For intLoop = 1 To 2
         ' Trecho para tratar o valor e incrementos para Hist
         If (fUpDowHisterese(intLoop).Value > intIndVal) Or (fUpDowHisterese(intLoop).Value < intIndMin) Then
            fUpDowHisterese(intLoop).Value = intIndVal
         End If
         fUpDowHisterese(intLoop).Maximum = intIndVal
         fUpDowHisterese(intLoop).Minimum = intIndMin
         fUpDowHisterese(intLoop).Increment = sng1
         fUpDowHisterese(intLoop).DecimalPlaces = shtContIncremento

         ' The setpoint ranges follow the current indication limits rather than the table bounds,
         ' and a setpoint outside them is reset to the lower limit.
         fUpDowSetPoint(intLoop).Maximum = nUpDowIndMax.Value
         fUpDowSetPoint(intLoop).Minimum = nUpDowIndMin.Value
         fUpDowSetPoint(intLoop).Increment = sng1
         fUpDowSetPoint(intLoop).DecimalPlaces = shtContIncremento
         If (fUpDowSetPoint(intLoop).Value > nUpDowIndMax.Value) Or (fUpDowSetPoint(intLoop).Value < nUpDowIndMin.Value) Then
            fUpDowSetPoint(intLoop).Value = nUpDowIndMin.Value
         End If
      Next intLoop

      ' A change is signalled only when the index differs from the business object's stored
      ' decimal point and a file is open or has been saved.
      If cmbPontoDecimal.SelectedIndex <> sObjBussinesWUC401.get_GetPontoDecimal(fintCanal) Then
         If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
         End If
      End If
   End Sub

   Private Sub nUpDowIndMax_ValueChanged(sender As Object, e As EventArgs) Handles nUpDowIndMax.ValueChanged
      ' Keeps both setpoint ranges between the two indication limits, whichever of them is larger:
      ' max 10 with min 50 gives setpoints from 10 to 50.
      If nUpDowIndMax.Value < nUpDowIndMin.Value Then
         nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
         nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
         nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
         nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
         Exit Sub
      End If
      nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
      nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
      nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
      nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
   End Sub

   Private Sub nUpDowIndMin_ValueChanged(sender As Object, e As EventArgs) Handles nUpDowIndMin.ValueChanged
      ' Mirrors nUpDowIndMax_ValueChanged, so that a change to either limit leaves the setpoint
      ' ranges consistent.
      If nUpDowIndMin.Value > nUpDowIndMax.Value Then
         nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
         nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
         nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
         nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
         Exit Sub
      End If
      nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
      nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
      nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
      nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
   End Sub

   Private Sub cmbAlarme1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbAlarme1.KeyPress
      ' Tratamento para evitar digitacao com o teclado
      e.KeyChar = String.Empty
   End Sub

   Private Sub cmbAlarme1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAlarme1.SelectedIndexChanged

   End Sub

   Private Sub cmbAlarme2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbAlarme2.KeyPress
      ' Tratamento para evitar digitacao com o teclado
      e.KeyChar = String.Empty
   End Sub

   Private Sub cmbAlarme2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAlarme2.SelectedIndexChanged

   End Sub

   Private Sub tabRetrans_Click(sender As Object, e As EventArgs) Handles tabRetrans.Click

   End Sub

   Private Sub cmbTRFaixa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTRFaixaS1.SelectedIndexChanged
      Dim liValideValueTRF1 As Integer
      Dim liValideValueTRR1 As Integer
      Dim shtID As Integer = 0
      Dim stridEquip As String = ""
      Dim liValor_Config As Int32

      liValideValueTRF1 = 0
      liValideValueTRR1 = 0
      'Chama a subrotina para pegar o Id do equipamento
      Sub_GetIDandNomeEqui(shtID, stridEquip)
      Dim strquery As String

      strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'TR01' ;"
      ' The stored TR01 is read again on each call so that the user's choice can be compared with
      ' what is saved.
      liValor_Config = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
      ' The "Desabilitado" range at index 2 locks the reference and both limits. Otherwise the
      ' limits are editable only while reference index 1 is selected.
      If cmbTRFaixaS1.SelectedIndex = 2 Then
         cmbTRReferenciaS1.Enabled = False
         ' Não estar configurando a leitura dos valores, pois esta com erro.
         nUpDwnLHighS1.Enabled = False
         nUpDwnLLowS1.Enabled = False
      Else
         cmbTRReferenciaS1.Enabled = True
         If cmbTRReferenciaS1.SelectedIndex = 1 Then
            nUpDwnLHighS1.Enabled = True
            nUpDwnLLowS1.Enabled = True
         Else
            nUpDwnLHighS1.Enabled = False
            nUpDwnLLowS1.Enabled = False
         End If
      End If

      ' The comparison runs only while the combo has focus, so selections made in code, as when
      ' the form loads, do not signal a change.
      If cmbTRFaixaS1.Focused Then
         ' Output 1's field is in the low four bits. Modes 0 to 3 give the expected range and
         ' reference indexes, and mode 4 or anything higher leaves both at 0.
         liValor_Config = liValor_Config And &HF
         If liValor_Config = 0 Then
            liValideValueTRF1 = 0
            liValideValueTRR1 = 0
         ElseIf liValor_Config = 1 Then
            liValideValueTRF1 = 0
            liValideValueTRR1 = 1
         ElseIf liValor_Config = 2 Then
            liValideValueTRF1 = 1
            liValideValueTRR1 = 0
         ElseIf liValor_Config = 3 Then
            liValideValueTRF1 = 1
            liValideValueTRR1 = 1
         End If

         ' Tratar se houver mudança na Faixa para oferecer opção de salvamento
         '    *********************************************************************
         If (cmbTRFaixaS1.SelectedIndex <> liValideValueTRF1 Or cmbTRReferenciaS1.SelectedIndex <> liValideValueTRR1) AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
         End If
      End If

   End Sub

   Private Sub cmbTRReferencia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTRReferenciaS1.SelectedIndexChanged
      Dim liValideValueTRF As Integer
      Dim liValideValueTRR As Integer
      Dim shtID As Integer = 0
      Dim stridEquip As String = ""
      Dim liValor_Config As Int32

      Dim strquery As String

      ' The limits follow the reference choice: index 1 unlocks them, and any other index locks
      ' them.
      If cmbTRReferenciaS1.SelectedIndex = 1 Then
         nUpDwnLHighS1.Enabled = True
         nUpDwnLLowS1.Enabled = True
      Else
         nUpDwnLHighS1.Enabled = False
         nUpDwnLLowS1.Enabled = False
      End If

      liValideValueTRF = 0
      liValideValueTRR = 0

      'Chama a subrotina para pegar o Id do equipamento
      Sub_GetIDandNomeEqui(shtID, stridEquip)

      strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'TR01' ;"
      liValor_Config = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
      ' The same check as for the range combo: only a change made while this combo has focus is
      ' compared with the stored TR01 low field.
      If cmbTRReferenciaS1.Focused Then
         liValor_Config = liValor_Config And &HF
         If liValor_Config = 0 Then
            liValideValueTRF = 0
            liValideValueTRR = 0
         ElseIf liValor_Config = 1 Then
            liValideValueTRF = 0
            liValideValueTRR = 1
         ElseIf liValor_Config = 2 Then
            liValideValueTRF = 1
            liValideValueTRR = 0
         ElseIf liValor_Config = 3 Then
            liValideValueTRF = 1
            liValideValueTRR = 1
         End If


         ' Tratar se houver mudança na Faixa para oferecer opção de salvamento
         '    *********************************************************************
         If (cmbTRFaixaS1.SelectedIndex <> liValideValueTRF Or cmbTRReferenciaS1.SelectedIndex <> liValideValueTRR) AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
         End If
      End If


   End Sub

   Private Sub frmWUC401_Config_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
   End Sub

   Private Sub cmbTRFaixaS2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTRFaixaS2.SelectedIndexChanged
      Dim liValideValueTRF1 As Integer
      Dim liValideValueTRR1 As Integer
      Dim shtID As Integer = 0
      Dim stridEquip As String = ""
      Dim liValor_Config As Int32
      liValideValueTRF1 = 0
      liValideValueTRR1 = 0

      'Chama a subrotina para pegar o Id do equipamento
      Sub_GetIDandNomeEqui(shtID, stridEquip)
      Dim strquery As String

      strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'TR01' ;"
      ' Output 2 reads the same TR01 value as output 1; only the field taken out of it differs.
      liValor_Config = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strquery, "Mnemonico")

      If cmbTRFaixaS2.SelectedIndex = 2 Then
         cmbTRReferenciaS2.Enabled = False
         ' Não estar configurando a leitura dos valores, pois esta com erro.
         nUpDwnLHighS2.Enabled = False
         nUpDwnLLowS2.Enabled = False
      Else
         cmbTRReferenciaS2.Enabled = True
         If cmbTRReferenciaS2.SelectedIndex = 1 Then
            nUpDwnLHighS2.Enabled = True
            nUpDwnLLowS2.Enabled = True
         Else
            nUpDwnLHighS2.Enabled = False
            nUpDwnLLowS2.Enabled = False
         End If
      End If
      If cmbTRFaixaS2.Focused Then
         ' Integer division by 16 and a mask with &HF take output 2's field from bits 4 to 7:
         ' stored 18 gives 1, meaning range index 0 with reference index 1.
         liValor_Config = (liValor_Config \ 16) And &HF
         If liValor_Config = 0 Then
            liValideValueTRF1 = 0
            liValideValueTRR1 = 0
         ElseIf liValor_Config = 1 Then
            liValideValueTRF1 = 0
            liValideValueTRR1 = 1
         ElseIf liValor_Config = 2 Then
            liValideValueTRF1 = 1
            liValideValueTRR1 = 0
         ElseIf liValor_Config = 3 Then
            liValideValueTRF1 = 1
            liValideValueTRR1 = 1
         End If

         ' Tratar se houver mudança na Faixa para oferecer opção de salvamento
         '    *********************************************************************
         If (cmbTRFaixaS2.SelectedIndex <> liValideValueTRF1 Or cmbTRReferenciaS2.SelectedIndex <> liValideValueTRR1) AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
         End If
      End If

   End Sub

   Private Sub cmbTRReferenciaS2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTRReferenciaS2.SelectedIndexChanged
      Dim liValideValueTRF As Integer
      Dim liValideValueTRR As Integer
      Dim shtID As Integer = 0
      Dim stridEquip As String = ""
      Dim liValor_Config As Int32
      Dim strquery As String

      ' Output 2's limits are unlocked only while reference index 1 is selected, as for output 1.
      If cmbTRReferenciaS2.SelectedIndex = 1 Then
         nUpDwnLHighS2.Enabled = True
         nUpDwnLLowS2.Enabled = True
      Else
         nUpDwnLHighS2.Enabled = False
         nUpDwnLLowS2.Enabled = False
      End If

      liValideValueTRF = 0
      liValideValueTRR = 0

      'Chama a subrotina para pegar o Id do equipamento
      Sub_GetIDandNomeEqui(shtID, stridEquip)

      strquery = "SELECT * FROM [" & stridEquip & "_Config] WHERE Mnemonico = 'TR01' ;"
      liValor_Config = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")

      ' Tratar se houver mudança na Faixa para oferecer opção de salvamento
      '    *********************************************************************
      If cmbTRReferenciaS2.Focused Then
         ' The expected indexes come from TR01 bits 4 to 7, decoded with the same table as output
         ' 1.
         liValor_Config = (liValor_Config \ 16) And &HF
         If liValor_Config = 0 Then
            liValideValueTRF = 0
            liValideValueTRR = 0
         ElseIf liValor_Config = 1 Then
            liValideValueTRF = 0
            liValideValueTRR = 1
         ElseIf liValor_Config = 2 Then
            liValideValueTRF = 1
            liValideValueTRR = 0
         ElseIf liValor_Config = 3 Then
            liValideValueTRF = 1
            liValideValueTRR = 1
         End If
         If (cmbTRFaixaS2.SelectedIndex <> liValideValueTRF Or cmbTRReferenciaS2.SelectedIndex <> liValideValueTRR) AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
         End If
      End If

   End Sub

   Private Sub nUpDwnLHighS1_ValueChanged(sender As Object, e As EventArgs) Handles nUpDwnLHighS1.ValueChanged

   End Sub

   Private Sub dgViewSaida_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgViewSaida.DataError

   End Sub

   Public Sub dgViewSaida_Validated(sender As Object, e As EventArgs) Handles dgViewSaida.Validated

   End Sub

End Class
