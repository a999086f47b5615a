' Moves the WUI101 configuration between this form's controls and the Trab.mdb working database,
' one mnemonic at a time. Choosing a sensor type looks up Equip_Detail to set the decimal point,
' the indication ranges and which groups can be edited. The linearization grid is filled from the
' equipment's _Config table, with 16-bit words read back as signed numbers. On close, the two
' setpoint text boxes must be numeric; FunBlnSalvarConfigDB_WUI101 then writes every field through
' MDBFunInt_UpdateConfigWUI101 and passes the grid, retransmission and totalizer groups to helper
' functions. The equipment index from Sub_GetIDandNomeEqui (22 or 40) decides the setpoint format
' and whether the totalizer tab and fields exist, and Option Compare Text makes string comparisons
' here case-insensitive.
Option Compare Text

Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

#Region "Criar ou Alterar Equipamento no Banco - WUI101"
    ''' <summary>
    ''' Builds each parameter from the form and writes it with MDBFunInt_UpdateConfigWUI101, where a
    ''' return of zero or less counts as a failed write. A failure only clears blnValidarConfig and
    ''' the remaining writes still run, so a save can be partial and the caller learns only that at
    ''' least one write failed. Signed values are stored as 16-bit two's complement: a negative
    ''' becomes 65536 minus its magnitude, so -12 is stored as 65524.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_WUI101() As Boolean
        Dim sngValor As Single = 0
        Dim blnValidarConfig As Boolean = True
        Dim IntRet As Integer 'Teste de gravação
        Dim sSql As String = "" 'Atro variada -> as Strings devem estar em inglês
        Dim intIndex As Integer = 0 'Equipamento associado
        Dim strNomeEquip As String = ""
        Dim intFWdesc As Integer = 0 'Code descriptor (1 - Serial, 2 - FTP, 3 - WEB)
        Dim intFWver As Integer = 0 'Software version (main version)
        Dim intFWsubver As Integer = 0 'Bulid version (sub version)
        '-------------------------------------------
        'Verifcação de valores inseridos
        '-------------------------------------------
        Sub_GetIDandNomeEqui(intIndex, strNomeEquip)
        FunGetFirmwareVersion(intFWdesc, intFWver, intFWsubver) 'New function: Version 1.3.4
        '------------------------------------------------------------------------------------------------------
        '----------Edição via DB: Esta grafia deve ficar dessa forma por sempre editar o DB Trab.mdb----------
        '------------------------------------------------------------------------------------------------------
        sSql = "SELECT * FROM " & "[" & strNomeEquip & "_Modbus" & "]" & " WHERE Mnemonico = 'LOCKEY' ;" 'O nome do equipamento deve ser obrigatóriamente variável
        '------------------------------------------------------------------------------------------------------
        sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")
        ' LOCKEY is read from the equipment's _Modbus table and written back unchanged through the
        ' same update call as the other parameters, so its current value is saved with the rest of
        ' the configuration.
        IntRet = MDBFunInt_UpdateConfigWUI101("LOCKEY", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        'Tipo do Sensor:
        sngValor = cmbTipoSensor.SelectedIndex
        ' The sensor type is stored as the combo's list position, so the order of the items in
        ' cmbTipoSensor is the stored code; reordering the list changes what is saved.
        IntRet = MDBFunInt_UpdateConfigWUI101("TYPIN", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        'Casas Decimais:
        Dim intPontoDecimal = cmbPontoDecimal.SelectedIndex
        ' The list position (0 to 3) is both the stored ENGDP value and the number of decimals
        ' used to round the numeric fields below.
        sngValor = intPontoDecimal
        IntRet = MDBFunInt_UpdateConfigWUI101("ENGDP", sngValor)
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'OffSet:
        '-------------------------------------------
        sngValor = System.Math.Round(nUpDowOffSet.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            ' Two's-complement mapping into 16 bits: -3.5 becomes 65532.5 and -1 becomes 65535.
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("OFSIN", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False

        '-------------------------------------------
        'Ind Máximo:
        '-------------------------------------------
        sngValor = System.Math.Round(nUpDowIndMax.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("ENGHI", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'ind Minimo
        '-------------------------------------------
        sngValor = System.Math.Round(nUpDowIndMin.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("ENGLO", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'Burn Out
        '-------------------------------------------
        sngValor = cmbTipoBurnOut.SelectedIndex
        IntRet = MDBFunInt_UpdateConfigWUI101("BRSEL", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '----------------------------
        'Burn Out inferior (Low)
        '----------------------------
        sngValor = System.Math.Round(nUpDowBOLow.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("BRUNDER", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '----------------------------
        'Burn Out superior (High)
        '----------------------------
        sngValor = System.Math.Round(nUpDowBOHigh.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("BRUPPER", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'RELE 1-> Setpoint 1 - (TPAL1)
        '-------------------------------------------
        Dim tmp_obj As Integer = 0
        ' Alarm word: the condition type sits in the low bits, and 16 is added as the enable flag.
        ' Condition 3 with the relay on gives 3 Or 16 = 19. Or on a Single converts it to an
        ' integer type first. With no selection the index is -1, and -1 Or 16 stays -1.
        sngValor = fcmbCondAlarme(1).SelectedIndex 'Tipo de Condição
        ' Any state other than Unchecked, Indeterminate included, turns the alarm enable flag on.
        If configRele1.CheckState <> CheckState.Unchecked Then
            tmp_obj = 1
        Else
            tmp_obj = 0
        End If
        sngValor = sngValor Or (tmp_obj * 16) 'Habilitando o alarme pelo bit 5
        IntRet = MDBFunInt_UpdateConfigWUI101("TPAL1", sngValor)
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'RELE 2-> Setpoint 2 - (TPAL2) 
        '-------------------------------------------
        tmp_obj = 0
        ' Relay 2 uses the relay 1 encoding with its own combo and check box.
        sngValor = fcmbCondAlarme(2).SelectedIndex 'Tipo de Condição 
        If configRele2.CheckState <> CheckState.Unchecked Then
            tmp_obj = 1
        Else
            tmp_obj = 0
        End If
        sngValor = sngValor Or (tmp_obj * 16) 'Habilitando o alarme pelo bit 5
        IntRet = MDBFunInt_UpdateConfigWUI101("TPAL2", sngValor)
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'RELE 1-> Histerese  (HTAL1) 
        '-------------------------------------------
        sngValor = System.Math.Round(nUpDowHisterese1.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("HTAL1", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'RELE 2-> Histerese  (HTAL2)
        '-------------------------------------------
        sngValor = System.Math.Round(nUpDowHisterese2.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("HTAL2", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'RELE 1-> Tempo de Espera 1 (T1AL1)
        '-------------------------------------------
        sngValor = System.Math.Round(nUpDowA1TEspera1.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("T1AL1", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'RELE 1-> Tempo de Espera 2 (T2AL1)
        '-------------------------------------------
        sngValor = System.Math.Round(nUpDowA1TEspera2.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("T2AL1", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'RELE 2-> Tempo de Espera 1 (T1AL2)
        '-------------------------------------------
        sngValor = System.Math.Round(nUpDowA2TEspera1.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("T1AL2", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'RELE 2-> Tempo de Espera 2 (T2AL2)
        '-------------------------------------------
        sngValor = System.Math.Round(nUpDowA2TEspera2.Value, CInt(intPontoDecimal))
        If sngValor < 0 Then
            sngValor = 65536 - (sngValor * -1)
        End If
        IntRet = MDBFunInt_UpdateConfigWUI101("T2AL2", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'RELE 1-> Alarme 1 (SPAL1)
        '-------------------------------------------
        If intIndex = 22 Then 'Versão Antiga 32 bits
            sngValor = System.Math.Round(nUpDowSetPoint1.Value, CInt(intPontoDecimal))
            If sngValor < 0 Then
                sngValor = 65536 - (sngValor * -1)
            End If
            IntRet = MDBFunInt_UpdateConfigWUI101("SPAL1", CType(sngValor, Single))
            If IntRet <= 0 Then blnValidarConfig = False
        ElseIf intIndex = 40 Then 'Versão Atual 64 bits
            Dim valor1 As Integer = 0
            Dim valor2 As Integer = 0
            Dim TotSP_Al1 As Integer = CType(Val(txtTotSP_Al1.Text), Integer)
            Dim tmpSP As Integer = System.Math.Round(nUpDowSetPoint1.Value, CInt(intPontoDecimal))
            Dim tmpSP1 As Single = System.Math.Round(nUpDowSetPoint1.Value, CInt(intPontoDecimal))

            'Do IntPntDec -> fintPDecimal (2 decimais -> 100 / 3 decimais -> 1000)
            If fintPDecimal = 1 Then
                tmpSP1 = tmpSP1 * 10
            ElseIf fintPDecimal = 2 Then
                tmpSP1 = tmpSP1 * 100
            ElseIf fintPDecimal = 3 Then
                tmpSP1 = tmpSP1 * 1000
            End If
            ' The implicit Single-to-Integer conversion rounds to the nearest whole number, with
            ' midpoints going to even.
            Dim newSP As Integer = tmpSP1
            Dim bytesSP() As Byte
            'Transformar Int32 em 4 bytes:
            Call FunBln_Convert_Int32To4Bytes(newSP, bytesSP)
            ' Bytes 0 and 1 form the word written as SPAL1L and bytes 2 and 3 the word written as
            ' SPAL1H, the higher index being the high byte. If the helper returns the bytes least
            ' significant first, 1234 (0x04D2) gives valor1 = 4*256+210 = 1234 and valor2 = 0, and
            ' -1 gives 65535 for both.
            valor1 = bytesSP(1) * 256 + bytesSP(0)
            valor2 = bytesSP(3) * 256 + bytesSP(2)
            'Salvar no DB em variaveis diferentes:
            IntRet = MDBFunInt_UpdateConfigWUI101("SPAL1L", valor1)
            If IntRet <= 0 Then blnValidarConfig = False
            IntRet = MDBFunInt_UpdateConfigWUI101("SPAL1H", valor2)
            If IntRet <= 0 Then blnValidarConfig = False
        End If

        '-------------------------------------------
        'RELE 2-> Alarme 2 (SPAL2)
        '-------------------------------------------
        If intIndex = 22 Then 'Versão Antiga 32 bits
            sngValor = System.Math.Round(nUpDowSetPoint2.Value, CInt(intPontoDecimal))
            If sngValor < 0 Then
                sngValor = 65536 - (sngValor * -1)
            End If
            IntRet = MDBFunInt_UpdateConfigWUI101("SPAL2", CType(sngValor, Single))
            If IntRet <= 0 Then blnValidarConfig = False
        ElseIf intIndex = 40 Then 'Versão Atual 64 bits
            Dim valor1 As Integer = 0
            Dim valor2 As Integer = 0
            Dim TotSP_Al2 As Integer = CType(Val(txtTotSP_Al2.Text), Integer)
            Dim tmpSP As Integer = System.Math.Round(nUpDowSetPoint2.Value, CInt(intPontoDecimal))
            Dim tmpSP1 As Single = System.Math.Round(nUpDowSetPoint2.Value, CInt(intPontoDecimal))

            'Do IntPntDec -> fintPDecimal (2 decimais -> 100 / 3 decimais -> 1000)
            If fintPDecimal = 1 Then
                tmpSP1 = tmpSP1 * 10
            ElseIf fintPDecimal = 2 Then
                tmpSP1 = tmpSP1 * 100
            ElseIf fintPDecimal = 3 Then
                tmpSP1 = tmpSP1 * 1000
            End If
            Dim newSP As Integer = tmpSP1
            Dim bytesSP() As Byte
            'Transformar Int32 em 4 bytes:
            Call FunBln_Convert_Int32To4Bytes(newSP, bytesSP)
            valor1 = bytesSP(1) * 256 + bytesSP(0)
            valor2 = bytesSP(3) * 256 + bytesSP(2)
            'Salvar no DB em variaveis diferentes:
            IntRet = MDBFunInt_UpdateConfigWUI101("SPAL2L", valor1)
            If IntRet <= 0 Then blnValidarConfig = False
            IntRet = MDBFunInt_UpdateConfigWUI101("SPAL2H", valor2)
            If IntRet <= 0 Then blnValidarConfig = False
        End If

        '-------------------------------------------
        'Entrada  -> Frequencia Maxima (FMXIN)
        '-------------------------------------------
        sngValor = CType(nUDEntradaFreqMax.Value, Single)
        IntRet = MDBFunInt_UpdateConfigWUI101("FMXIN", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'Entrada  -> Frequencia Minima (FMNIN)
        '-------------------------------------------
        sngValor = CType(nUDEntradaFreqMin.Value, Single)
        IntRet = MDBFunInt_UpdateConfigWUI101("FMNIN", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False
        '-------------------------------------------
        'Entrada  -> Filtro da entrada do sinal de tensão (FLTIN)
        '-------------------------------------------
        sngValor = CType(nUDFiltroEntrada.Value, Single)
        IntRet = MDBFunInt_UpdateConfigWUI101("FLTIN", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False

        '-------------------------------------------
        'Linearização Interna
        '-------------------------------------------
        'INTPNTDEC é o ponto decimal -> válido para ajuste da linearização
        If FunBln_SaveDBGridValueLin(intPontoDecimal) = False Then blnValidarConfig = False

        '-------------------------------------------
        'FILTROUTD e FILTRODT 
        '-------------------------------------------
        If FunblnSaveDBCtrlRetrans(intPontoDecimal) = False Then blnValidarConfig = False

        '-------------------------------------------
        'Dados Totalizador
        '-------------------------------------------
        If intIndex = 40 Then 'Conffigurações de totalizador são para a nova versão.
            ' Totalizer parameters are written only for index 40. For index 22 the tab was removed
            ' at load, so its controls are never read.
            If FunblnSaveDBWUI101Tot() = False Then blnValidarConfig = False
        End If

        '-------------------------------------------
        'TempC ou F
        '------------------------------------------- 
        If optTempC.Checked = True Then
            sngValor = 0.0
        Else
            sngValor = 1
        End If
        ' UNTMP is 0 when Celsius is selected and 1 in every other case.
        IntRet = MDBFunInt_UpdateConfigWUI101("UNTMP", CType(sngValor, Single))
        If IntRet <= 0 Then blnValidarConfig = False

        If blnValidarConfig = False Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region

    ''' <summary>
    ''' Creates a one-element gDwlStdModbus array (upper bound 0) before anything else, then trims
    ''' the form for the older index: for index 22 the totalization tab is removed and both setpoint
    ''' total boxes are hidden. Index 40 keeps every tab and field.
    ''' </summary>
    Private Sub frmWUI101_Config_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gDwlStdModbus = New cmdDwlModbus(0) {}
        Dim intIndex As Integer = 0 'Index do equipamento
        Dim strNomeEquip As String = ""
        Sub_GetIDandNomeEqui(intIndex, strNomeEquip)
        If intIndex = 22 Then 'Versão Antiga
            tabWUI101.TabPages.Remove(tabTotalizacao)
            txtTotSP_Al1.Visible = False
            txtTotSP_Al2.Visible = False
        ElseIf intIndex = 40 Then 'Versão três abas no Setpoint - Atual

        End If
        ' The caption is built from the global gstrEquip, not from the name returned by
        ' Sub_GetIDandNomeEqui.
        Me.Text = gstrEquip & " Configuração"
    End Sub

#Region "Tratamento Grid de Linearização"
    ''' <summary>
    ''' Rebuilds the linearization grid from scratch: 20 rows, each holding its point number and the
    ''' input and output values read from the equipment's _Config table. Stored words above 32768
    ''' are read back as negatives, the reverse of the save mapping, so 65531 becomes -5; exactly
    ''' 32768 stays positive. A lookup that returns -1 is shown as 0, and values are rounded to
    ''' fintPDecimal places.
    ''' </summary>
    Private Sub Sub_PopulateGridLin(ByVal psngIndMax As Single, ByVal psngIndMin As Single)
        Dim strSQL As String = ""
        Dim strMnemonico As String = ""
        Dim strMnemonico2 As String = ""
        Dim sngValor As Single = 0
        Dim sngValor2 As Single = 0
        Dim intIndex As Integer = 0 'Index do equipamento
        Dim strNomeEquip As String = ""
        Sub_GetIDandNomeEqui(intIndex, strNomeEquip)
        '-----------------------------
        'Limpar Grid:
        '-----------------------------
        dgViewLin.Rows.Clear()

        Dim sngValorLinON As Single
        ' The point number is padded to two digits, so the names run from LIN_IN_01 to LIN_IN_20.
        ' The save routine builds the same names from the grid's first column.
        For i As Byte = 1 To 20 'Variável da quantidade habilitada da tabela (hoje - 20)
            '-----------------------------
            'Parâmetros: Train 
            '-----------------------------
            If i < 10 Then
                strMnemonico = "LIN_IN_0" & CType(i, String)
            Else
                strMnemonico = "LIN_IN_" & CType(i, String)
            End If
            strSQL = "SELECT * FROM " & "[" & strNomeEquip & "_Config" & "]" & " WHERE Mnemonico = '" & strMnemonico & "' ;"

            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValor <> -1 Then
                If sngValor > 32768 Then
                    sngValor = (-1) * (65536 - sngValor)
                Else
                    Try
                        sngValor = sngValor
                    Catch ex As Exception
                        sngValor = 0
                    End Try
                End If
                sngValor = CType(sngValor, Single)
                sngValor = Math.Round(sngValor, fintPDecimal)
            Else
                sngValor = 0
            End If
            '-----------------------------
            'Parâmetros: Slave
            '-----------------------------
            If i < 10 Then
                strMnemonico2 = "LIN_OUT_0" & CType(i, String)
            Else
                strMnemonico2 = "LIN_OUT_" & CType(i, String)
            End If
            strSQL = "SELECT * FROM " & "[" & strNomeEquip & "_Config" & "]" & " WHERE Mnemonico = '" & strMnemonico2 & "' ;"
            sngValor2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValor2 <> -1 Then
                If sngValor2 > 32768 Then
                    sngValor2 = (-1) * (65536 - sngValor2)
                Else
                    Try
                        sngValor2 = sngValor2
                    Catch ex As Exception
                        sngValor2 = 0
                    End Try
                End If
                sngValor2 = CType(sngValor2, Single) 'Valor com casa decimais
                sngValor2 = Math.Round(sngValor2, fintPDecimal)
            Else
                sngValor2 = 0
            End If
            '-------------------------------
            'Linearização:
            '-------------------------------
            Dim row6() As String = {i, sngValor, sngValor2}
            dgViewLin.Rows.Add(row6)
        Next

        '-------------------------------
        'Habilitar ou desabilitar Lineraização Interna:
        '-------------------------------
        strSQL = "SELECT * FROM " & "[" & strNomeEquip & "_Config" & "]" & " WHERE Mnemonico = 'LINON' ;"
        sngValorLinON = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        ' LINON sets the enable box only when it is found; if the lookup returns -1, the box keeps
        ' its previous state.
        If sngValorLinON <> -1 Then
            If sngValorLinON = 0 Then
                chkHabilitaLin.Checked = False
            Else
                chkHabilitaLin.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes each grid row back as LIN_IN_nn and LIN_OUT_nn, then writes LINON from the check box.
    ''' A failed write clears blnRet but the loop goes on. Values are stored unscaled, with
    ''' negatives mapped to 65536 minus their magnitude (-5 becomes 65531), which
    ''' Sub_PopulateGridLin reverses when reading.
    ''' </summary>
    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) As Boolean
        Dim sngValor As Single = 0 ' variável de entrada de dados no DB.
        Dim blnRet As Boolean = True
        Dim intIndex As Integer = 0 'Index do equipamento
        Dim strNomeEquip As String = ""
        Sub_GetIDandNomeEqui(intIndex, strNomeEquip)

        ' The name suffix comes from cell 0, while the zero padding is chosen by the loop counter.
        ' The two agree only while point i stays in row i, as Sub_PopulateGridLin creates them.
        For i As Byte = 1 To dgViewLin.Rows.Count 'Número de parâmetros na calibração?
            Dim strMnemonico As String = ""
            Dim strMnemonico2 As String = ""
            '-------------------------------------------
            'Tranformação de valores:
            '-------------------------------------------
            If i < 10 Then
                strMnemonico = "LIN_IN_0" & dgViewLin.Rows(i - 1).Cells(0).Value
                strMnemonico2 = "LIN_OUT_0" & dgViewLin.Rows(i - 1).Cells(0).Value
            Else
                strMnemonico = "LIN_IN_" & dgViewLin.Rows(i - 1).Cells(0).Value
                strMnemonico2 = "LIN_OUT_" & dgViewLin.Rows(i - 1).Cells(0).Value
            End If
            '------------------------------------------------------------------------------------------------------
            'Captura de dados da tabela:
            Dim tmpValorIn As Single = dgViewLin.Rows(i - 1).Cells(1).Value
            Dim tmpValorOut As Single = dgViewLin.Rows(i - 1).Cells(2).Value
            '------------------------------------------------------------------------------------------------------
            If tmpValorIn < 0 Then
                tmpValorIn = 65536 - (tmpValorIn * -1)
            End If
            Dim IntRet As Integer = MDBFunInt_UpdateConfigWUI101(strMnemonico, tmpValorIn)
            If IntRet <= 0 Then blnRet = False

            If tmpValorOut < 0 Then
                tmpValorOut = 65536 - (tmpValorOut * -1)
            End If
            IntRet = MDBFunInt_UpdateConfigWUI101(strMnemonico2, tmpValorOut)
            If IntRet <= 0 Then blnRet = False
        Next

        '-------------------------------
        'Habilitar ou desabilitar Lineraização Interna:
        '-------------------------------
        If chkHabilitaLin.Checked = True Then
            sngValor = 1
        Else
            sngValor = 0
        End If
        Dim rlt As Integer = MDBFunInt_UpdateConfigWUI101("LINON", CType(sngValor, Single))
        If rlt <= 0 Then blnRet = False

        Return blnRet
    End Function
#End Region

#Region "Tratamento Grid Control"
    ''' <summary>
    ''' Writes the totalizer group as a chain in which each write runs only if the previous one
    ''' succeeded, so the first failure skips every later totalizer parameter. ENABLE is 1 for
    ''' optHabilitaTot, 2 for optDesabilitaTotDig and 0 otherwise, and the other parameters are
    ''' written whichever value ENABLE gets.
    ''' </summary>
    Private Function FunblnSaveDBWUI101Tot() As Boolean 'Dados de Totalizador - 2 Rele
        Dim blnOK As Boolean 'Resultado da operação
        Dim intIndex As Integer = 0 'Index do equipamento
        Dim strNomeEquip As String = ""
        Sub_GetIDandNomeEqui(intIndex, strNomeEquip)

        Dim tmpValor As Single = 0
        Dim intRet As Integer = 0 'ok DB gravação

        blnOK = True
        '---------------------------------------------------------------
        'Habilitar ou Desabilitar Totalizador: vamos incluir a desabilitação do método volumetrico
        '0 -> Desabiita, 1 -> Totalizador ou 2 -> Somátorio
        '---------------------------------------------------------------
        If optHabilitaTot.Checked = True Then
            tmpValor = 1
        ElseIf optDesabilitaTotDig.Checked = True Then
            tmpValor = 2
        Else
            tmpValor = 0
        End If
        intRet = MDBFunInt_UpdateConfigWUI101("ENABLE", tmpValor)
        If intRet <= 0 Then
            blnOK = False
        Else 'Habilita (1) Totalizador -> 
            '---------------------------------------------------------------
            'Habilitar ou Desabilitar Pré determinção: 0 -> manual ou 1 -> automático
            '---------------------------------------------------------------
            If optPreDeterAuto.Checked = True Then
                tmpValor = 1
            Else
                tmpValor = 0
            End If
            intRet = MDBFunInt_UpdateConfigWUI101("PREDET", tmpValor)
            If intRet <= 0 Then
                blnOK = False
            Else
                '---------------------------------------------------------------
                'Total Count: Contagem do Totalizador
                '---------------------------------------------------------------
                tmpValor = nUD_TOT_COUNT.Value
                intRet = MDBFunInt_UpdateConfigWUI101("TOTCOUNT", tmpValor)
                If intRet <= 0 Then
                    blnOK = False
                Else
                    '---------------------------------------------------------------
                    'Tempo de contage: TOTTEMP (em segundos)
                    '---------------------------------------------------------------
                    tmpValor = nUD_Tot_Tempo.Value
                    intRet = MDBFunInt_UpdateConfigWUI101("TOTTEMP", tmpValor)
                    If intRet <= 0 Then
                        blnOK = False
                    Else
                        '---------------------------------------------------------------
                        'cbbResetTot:  0 -> manual ou 1 -> Automático (intervalor)
                        '---------------------------------------------------------------
                        tmpValor = cbbResetaTot.SelectedIndex
                        intRet = MDBFunInt_UpdateConfigWUI101("RESET", tmpValor)
                        If intRet <= 0 Then
                            blnOK = False
                        Else
                            '---------------------------------------------------------------
                            'cbbModoTot:  0 -> ciclico ou 1 -> automático (Monotono)
                            '---------------------------------------------------------------
                            If optModoTotalizador.Checked = True Then
                                tmpValor = 0
                            Else
                                tmpValor = 1
                            End If
                            intRet = MDBFunInt_UpdateConfigWUI101("MODO", tmpValor)
                            If intRet <= 0 Then blnOK = False
                        End If
                    End If
                End If
            End If
        End If

        Return blnOK
    End Function
#End Region
    ''' <summary>
    ''' Checks both setpoint text boxes with IsNumeric before saving. The message names the box or
    ''' boxes that failed, and focus goes to the first one that failed.
    ''' </summary>
    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click
        If IsNumeric(txtTotSP_Al1.Text) = False And IsNumeric(txtTotSP_Al2.Text) = False Then
            MsgBox("Os valores dos parâmetros Set Point Alarme 1 e Set Point Alarme 2 não são númericos. É necessário alterar estes parâmetros por um valor correto.", MsgBoxStyle.Exclamation)
            txtTotSP_Al1.Focus()
            txtTotSP_Al1.Show()
        ElseIf IsNumeric(txtTotSP_Al1.Text) = False And IsNumeric(txtTotSP_Al2.Text) = True Then
            MsgBox("Valor do parâmetro Set Point Alarme 1 não é númerico. É necessário alterar este parâmetro por um valor correto.", MsgBoxStyle.Exclamation)
            txtTotSP_Al1.Focus()
            txtTotSP_Al1.Show()
        ElseIf IsNumeric(txtTotSP_Al1.Text) = True And IsNumeric(txtTotSP_Al2.Text) = False Then
            MsgBox("Valor do parâmetro Set Point Alarme 2 não é númerico. É necessário alterar este parâmetro por um valor correto.", MsgBoxStyle.Exclamation)
            txtTotSP_Al2.Focus()
            txtTotSP_Al2.Show()
        Else
            ' The form closes only when every write succeeded; otherwise it stays open with a message.
            If FunBlnSalvarConfigDB_WUI101() = False Then
                MsgBox("Não foi possível gravar todos os parâmetros de configuração.", MsgBoxStyle.Exclamation)
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces each character typed into the sensor combo with String.Empty converted to a Char.
    ''' Keys that produce no character, such as the arrows, don't raise KeyPress and are not
    ''' affected.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Each change of sensor type reapplies the Equip_Detail ranges and decimal point, and only
    ''' sensor index 16 enables the maximum frequency group. The main form is marked as changed only
    ''' when the new type differs from the one held in sObjBussinesWUI101 and a file is open or has
    ''' been saved.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        Dim InComboTS As Integer = cmbTipoSensor.SelectedIndex

        Sub_HabilitaIndMinEIndMax()

        'Habilitar Freqência Máxima
        If InComboTS = 16 Then
            gbFreqMax.Enabled = True
        Else
            gbFreqMax.Enabled = False
        End If

        If InComboTS <> sObjBussinesWUI101.GetTipoSensor Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

#Region "Funções Indicação Máxima e Mínima"
    'Em caso de alterar o tipo de sensor, o setup inicial de Ind Max e Min deve ser atulizado!
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim intIndex As Integer = 0 'Index do equipamento
        Dim strNomeEquip As String = ""
        Dim intCanal As Integer = fintCanal
        Sub_GetIDandNomeEqui(intIndex, strNomeEquip)
        '-------------------------------------------
        'Definir ponto Decimal
        '-------------------------------------------
        Dim strStatement As String = ""
        ' Looks up the Equip_Detail row in gdbConst for this equipment index and the selected
        ' sensor type. Without a row, only the message from GetStrings(224 + gintLanguage) is
        ' shown and no control changes. The Finally block closes the recordset on both paths.
        strStatement = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndex & " AND TipoSensor = " & CType(cmbTipoSensor.SelectedIndex, Integer) & ""
        Dim dbrsTrab As DAO.Recordset = gdbConst.OpenRecordset(strStatement, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Try
        If dbrsTrab.EOF = False Then
            ' Sensor type 8 forces one decimal place, and types 0 to 7, 14, 16 and 17 force none.
            ' Any other type leaves the decimal combo where it was, and that selection still
            ' drives the ranges below.
            If dbrsTrab.Fields("TipoSensor").Value = 8 Then 'Log externo
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf dbrsTrab.Fields("TipoSensor").Value >= 0 And dbrsTrab.Fields("TipoSensor").Value <= 7 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf dbrsTrab.Fields("TipoSensor").Value = 14 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf dbrsTrab.Fields("TipoSensor").Value = 16 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf dbrsTrab.Fields("TipoSensor").Value = 17 Then
                cmbPontoDecimal.SelectedIndex = 0
            End If
            Dim tmpMultiplicador As Integer = 0 'Não foi para qualquer sensor...
            Dim tmpIniciador As Integer = 0

            ' Each extra decimal place divides the range by ten and sets the divisor for the
            ' stored limits: 0 gives ±30000 with divisor 1, and 3 gives ±30 with divisor 1000. The
            ' bounds are set before any value is assigned.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -30000
                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -30000
                    tmpIniciador = 0
                    tmpMultiplicador = 1
                Case 1
                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -3000
                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -3000
                    tmpIniciador = 1
                    tmpMultiplicador = 10
                Case 2
                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -300
                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -300
                    tmpIniciador = 2
                    tmpMultiplicador = 100
                Case 3
                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -30
                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -30
                    tmpIniciador = 3
                    tmpMultiplicador = 1000
                ' With no decimal selection (-1), the bounds keep their previous values and the
                ' stored limits are used without division.
                Case Else
                    tmpMultiplicador = 1
            End Select
            'Multiplicador de acordo com o ponto: 1,10,100,1000
            '-------------------------------------------
            'Populando IndMax e IndMin
            '-------------------------------------------
            Dim tmpIndicador As Single = 0

            ' Type 8 keeps its one displayed decimal place, but its stored limits are used without
            ' division.
            If dbrsTrab.Fields("TipoSensor").Value = 8 Then 'TipoSensor
                tmpMultiplicador = 1 'Verificar

            End If
            'Ind Max
            If dbrsTrab.Fields("Alterar").Value = False Then
                If IsDBNull(dbrsTrab.Fields("ValorMaximo").Value) = False Then
                    ' ValorMaximo is in stored units, so with two decimals 12345 becomes 123.45. A
                    ' result above Maximum is clamped to Maximum.
                    tmpIndicador = dbrsTrab.Fields("ValorMaximo").Value / tmpMultiplicador
                    If tmpIndicador > nUpDowIndMax.Maximum Then
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = CType(tmpIndicador, Decimal)
                    End If
                Else
                    ' Without a table value, the limit comes from sObjBussinesWUI101 for this
                    ' channel as a 16-bit word, where bit 0x8000 marks a negative: 65000 becomes
                    ' -(65536 - 65000) = -536. This word is not divided by the multiplier.
                    If (sObjBussinesWUI101.GetIndMax(fintCanal) And &H8000) = &H8000 Then 'Valor negativo
                        nUpDowIndMax.Value = (-1) * (65536 - CType(sObjBussinesWUI101.GetIndMax(fintCanal), Decimal))
                    Else
                        nUpDowIndMax.Value = CType(sObjBussinesWUI101.GetIndMax(fintCanal), Decimal)
                    End If
                End If
                ' DecimalPlaces changes only how the value is shown, not the value itself.
                nUpDowIndMax.DecimalPlaces = tmpIniciador
                'Ind Min
                If IsDBNull(dbrsTrab.Fields("ValorMinimo").Value) = False Then
                    ' The minimum mirrors the maximum: it is divided by the multiplier and clamped
                    ' only at the lower bound.
                    tmpIndicador = dbrsTrab.Fields("ValorMinimo").Value / tmpMultiplicador
                    If tmpIndicador < nUpDowIndMin.Minimum Then
                        nUpDowIndMin.Value = nUpDowIndMin.Minimum
                    Else
                        nUpDowIndMin.Value = CType(tmpIndicador, Decimal)
                    End If
                Else
                    If (sObjBussinesWUI101.GetIndMin(fintCanal) And &H8000) = &H8000 Then 'Valor negativo
                        nUpDowIndMin.Value = (-1) * (65536 - CType(sObjBussinesWUI101.GetIndMin(fintCanal), Decimal))
                    Else
                        nUpDowIndMin.Value = CType(sObjBussinesWUI101.GetIndMin(fintCanal), Decimal)
                    End If

                End If
                nUpDowIndMin.DecimalPlaces = tmpIniciador
            End If
            '-------------------------------------------
            'Habilitar alterção de escala de acordo com o campo alterar
            '-------------------------------------------
            If dbrsTrab.Fields("Alterar").Value = True Then 'Não habilitar modificação de faixa conforme análise
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                If dbrsTrab.Fields("TipoSensor").Value = 14 Or dbrsTrab.Fields("TipoSensor").Value = 15 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If

            '-------------------------------------------
            'Deshabilita Setp1 e Setp2 Sensor Rele1 e Rele2
            'conforme o tipo de sensor
            '-------------------------------------------
            If dbrsTrab.Fields("TipoSensor").Value = 15 Or dbrsTrab.Fields("TipoSensor").Value = 17 Then
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If
            '-------------------------------------------
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If

        Finally
            ' Runs whether or not a row was found, so the recordset is closed on both paths.
            dbrsTrab.Close()
        End Try
    End Sub
#End Region

End Class
