' Moves the configuration parameters of two device types, told apart by equipment ID 19 or 34,
' between the working database Trab.mdb and the controls of this form. FunBlnUpdateControlsWBT306
' reads each parameter by mnemonic from the equipment's _Config or _Modbus table, decodes 16-bit
' signed words and packed bit fields, and fills the controls. FunBlnSalvarConfigDB_WBT306 does the
' reverse through MDBFunInt_UpdateConfigWBT306. Both methods first get the firmware version and
' the equipment ID and name. These choose the table names, the controls that hold the second alarm
' values, and whether the retransmission value is handled at all. The form's Load handler
' initialises the tab and then fills it from the database through the first method.
Option Strict Off
Option Explicit On

Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '**********                           WBT306 PARAMETROS DE CONFIGURAÇÃO                                           ***********************   
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************

#Region "CONFIGURAÇÕES: GERAL"

    ''' <summary>
    ''' Returns True only when every parameter was read and shown. For parameters read before SPAL2,
    ''' a missing or rejected value mostly sets the result False and loading goes on. From SPAL2 on,
    ''' a missing value throws, which jumps to the outer Catch and skips every later parameter and
    ''' the grid and retransmission refresh.
    ''' </summary>
    Public Function FunBlnUpdateControlsWBT306() As Boolean

        Try
            ' The result starts True, and the branches below only ever lower it; no later step
            ' sets it back to True.
            FunBlnUpdateControlsWBT306 = True

            Dim strSQLCMD As String = Nothing
            Dim sngValue As Single = Nothing
            Dim intIDEqui As Integer = Nothing
            Dim strEquipamento As String = ""
            Dim intStatusVersion As Integer = Nothing
            Dim intStatusRevision As Integer = Nothing
            Dim intStatusUnidade As Integer = Nothing

            'Identificar a versão e revsão do Firmware
            Call Mod_Comm.FunGetFirmwareVersion(intStatusVersion, intStatusRevision, intStatusUnidade)

            'Verificar se o equipamento ligado é um WUG308
            Sub_GetIDandNomeEqui(intIDEqui, strEquipamento)

            ' ID 34 shows the cleaning groups and relay labels and hides alarm 2 and the alarm 1
            ' relay combo, and ID 19 does the opposite. Any other ID leaves visibility as it is,
            ' and later ID checks then skip the second alarm controls.
            If intIDEqui = 34 Then ' se for um WUG308

                'Parametros Exclusivos do WUG308
                gbAlarme2.Visible = False
                ' These cleaning groups appear only for ID 34; the branch for ID 19 hides them
                ' again, so switching equipment always sets both states.
                gbLimp.Visible = True
                gbBrixLimp.Visible = True
                gbTempLimpeza.Visible = True
                cmbAl1Rele.Visible = False
                lblAl1Rele.Visible = False

                lbRele1.Visible = True
                lbRele2.Visible = True

            ElseIf intIDEqui = 19 Then ' se for um WBT306

                'Parametros Exclusivos do WBT306
                gbAlarme2.Visible = True
                ' For ID 19 the cleaning groups are hidden and the second alarm group and alarm 1
                ' relay combo are shown.
                gbLimp.Visible = False
                gbBrixLimp.Visible = False
                gbTempLimpeza.Visible = False
                cmbAl1Rele.Visible = True
                lblAl1Rele.Visible = True


                lbRele1.Visible = False
                lbRele2.Visible = False

            End If

            'Ponto Decimal
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'PDMA' ;"
            ' A return of -1 is the only "missing" marker checked here, so a stored value of -1 is
            ' taken as absent for every parameter in this method.
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                ' The decimal point index doubles as the number of decimal places, so 2 means two
                ' decimals. fintPDecimal feeds every later Math.Round, so PDMA must be read before
                ' any value is rounded. An index outside the combo's items throws, and the outer
                ' Catch handles it.
                cmbPontoDecimal.SelectedIndex = sngValue
                fintPDecimal = sngValue
            Else
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If

            'OFFSET - Valor que é somado ao valor da massa, seja ela em KG ou Tempera
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'OSETMA' ;"
            ' The offset is added to the mass value, whether it is in kilograms or temperature, so
            ' it may be negative and uses the signed decoding below.
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                ' Stored words are unsigned 16-bit. Values above 32768 are read as two's
                ' complement, so 65526 gives -(65536 - 65526) = -10. The save method encodes
                ' negatives back the same way.
                If sngValue > 32768 Then
                    nUpDowOffSet.Value = -1 * (65536 - sngValue)
                Else
                    ' NumericUpDown.Value throws ArgumentOutOfRangeException outside
                    ' Minimum..Maximum, so an unacceptable positive value falls back to 0 and
                    ' lowers the result. The negative branch above has no such guard and would go
                    ' to the outer Catch.
                    Try
                        nUpDowOffSet.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsWBT306 = False
                        nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowOffSet.Value = 0
                ' A missing offset shows 0 and marks the load as incomplete, but loading
                ' continues.
                FunBlnUpdateControlsWBT306 = False
            End If


            'Indicação Superior - Valor superior de indicação após ajuste do Offset
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'ENGH' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - sngValue)
                Else

                    Try
                        nUpDowIndMax.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsWBT306 = False
                        nUpDowIndMax.Value = 0
                    End Try
                End If
                ' Rounding uses the decimal count read from PDMA. With one decimal, 12.34 becomes
                ' 12.3, and Math.Round on a Decimal rounds halves to even, so 12.25 becomes 12.2.
                nUpDowIndMax.Value = Math.Round(nUpDowIndMax.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWBT306 = False
                ' A missing upper indication defaults to 1000, while the other missing values in
                ' this method default to 0.
                nUpDowIndMax.Value = 1000
            End If

            'Indicação Inferior - Valor inferior de indicação após ajuste do Offset
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'ENGL' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowIndMin.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsWBT306 = False
                        nUpDowIndMin.Value = 0
                    End Try
                End If
                ' The lower indication follows the same decode, guard and rounding path as the
                ' upper one, defaulting to 0 when missing.
                nUpDowIndMin.Value = Math.Round(nUpDowIndMin.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWBT306 = False
                nUpDowIndMin.Value = 0
            End If

            'LCB - Condições Alarme 2
            '*****************************************************************************
            'gui.Funções.WBT306: Sub_atualizarInterface_alarmes_Tela3
            '*****************************************************************************
            'BIT 0 - 3: CONDIÇÃO ALARME 1
            'BIT 4: CONDIÇÃO ALARME 2
            '*****************************************************************************
            'CAL_H	~       CAL_L	
            '----------------------------------
            '	0	        X	    NENHUM
            '   1           X	    MAIOR
            '	2	        X	    MENOR
            '	3	        X	    HISTERESE
            '----------------------------------
            '	X	        0	    MIN2_HIST_ALT
            '	X	        1	    MIN2_HIST_BAIXO
            '*****************************************************************************

            'Condição Alarme 
            'Condição Alarme inicialização
            Dim bytbytConversion As Byte = 0
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'CAL' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                'Change values to bit values in order to be able to compare it to the same base  
                bytbytConversion = CLng(sngValue) And 15
                fcmbCondAlarme(1).SelectedIndex = bytbytConversion

                bytbytConversion = CLng(sngValue) And 240
                ' The mask 240 leaves a multiple of 16, so the division is exact. For 35, 35 And
                ' 240 = 32 and 32 / 16 = 2 is the alarm 2 index.
                bytbytConversion = CInt(bytbytConversion / 16)
                fcmbCondAlarme(2).SelectedIndex = bytbytConversion

            Else
                ' If CAL is missing, both condition combos go back to their first entry and the
                ' load is flagged incomplete.
                FunBlnUpdateControlsWBT306 = False
                fcmbCondAlarme(1).SelectedIndex = 0
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            'Histerese
            'HAL1
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'HAL1' ;"
            ' The hysteresis values use the same signed 16-bit decoding and rounding as the
            ' indication limits.
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowHisterese1.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowHisterese1.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsWBT306 = False
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWBT306 = False
                nUpDowHisterese1.Value = 0
            End If

            'HAL2
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'HAL2' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowHisterese2.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowHisterese2.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsWBT306 = False
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
                nUpDowHisterese2.Value = Math.Round(nUpDowHisterese2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWBT306 = False
                nUpDowHisterese2.Value = 0
            End If

            'Tempo de Espera
            'DAL1
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'DAL1' ;"
            ' The alarm delay is also rounded to the decimal count of PDMA, like the measurement
            ' values.
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowTEspera1.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowTEspera1.Value = sngValue
                    Catch ex As Exception
                        nUpDowTEspera1.Value = 0
                        FunBlnUpdateControlsWBT306 = False
                    End Try
                End If
                nUpDowTEspera1.Value = Math.Round(nUpDowTEspera1.Value, fintPDecimal)
            Else
                nUpDowTEspera1.Value = 0
                FunBlnUpdateControlsWBT306 = False
            End If


            'DAL2
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'DAL2' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    ' DAL2 has two meanings. ID 19 shows it as the second alarm delay, and ID 34
                    ' shows it as the interval. For any other ID the value is read but shown
                    ' nowhere.
                    If intIDEqui = 19 Then
                        nUpDowTEspera2.Value = -1 * (65536 - sngValue)
                    ElseIf intIDEqui = 34 Then
                        nUpDownIntervalo.Value = -1 * (65536 - sngValue)
                    End If
                Else
                    Try
                        If intIDEqui = 19 Then
                            nUpDowTEspera2.Value = sngValue
                        ElseIf intIDEqui = 34 Then
                            nUpDownIntervalo.Value = sngValue
                        End If

                    Catch ex As Exception
                        ' The fallback clears both possible target controls whatever the ID, so
                        ' the control not in use is also reset to 0.
                        nUpDowTEspera2.Value = 0
                        nUpDownIntervalo.Value = 0
                        FunBlnUpdateControlsWBT306 = False
                    End Try
                End If

                ' Rounding is applied only to the control that received the value for this ID.
                If intIDEqui = 19 Then
                    nUpDowTEspera2.Value = Math.Round(nUpDowTEspera2.Value, fintPDecimal)
                ElseIf intIDEqui = 34 Then
                    nUpDownIntervalo.Value = Math.Round(nUpDownIntervalo.Value, fintPDecimal)
                End If
            Else
                nUpDowTEspera2.Value = 0
                nUpDownIntervalo.Value = 0
                FunBlnUpdateControlsWBT306 = False
            End If

            'SetPoint
            'SPAL1
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'SPAL1' ;"
            ' Setpoint 1 is common to both IDs and is decoded, guarded and rounded like the other
            ' signed values.
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowSetPoint1.Value = sngValue
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                        FunBlnUpdateControlsWBT306 = False
                    End Try
                End If
                nUpDowSetPoint1.Value = Math.Round(nUpDowSetPoint1.Value, fintPDecimal)
            Else
                nUpDowSetPoint1.Value = 0
                FunBlnUpdateControlsWBT306 = False
            End If

            'SPAL2
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'SPAL2' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                ' SPAL2 goes to the second setpoint for ID 19 and to the injection control for ID
                ' 34.
                If sngValue > 32768 Then
                    If intIDEqui = 19 Then
                        nUpDowSetPoint2.Value = -1 * (65536 - sngValue)
                    ElseIf intIDEqui = 34 Then
                        nUpDownInjec.Value = -1 * (65536 - sngValue)
                    End If
                Else
                    Try
                        If intIDEqui = 19 Then
                            nUpDowSetPoint2.Value = sngValue
                        ElseIf intIDEqui = 34 Then
                            nUpDownInjec.Value = sngValue
                        End If

                    Catch ex As Exception
                        nUpDowSetPoint2.Value = 0
                        nUpDownInjec.Value = 0
                        FunBlnUpdateControlsWBT306 = False
                    End Try
                End If
                If intIDEqui = 19 Then
                    nUpDowSetPoint2.Value = Math.Round(nUpDowSetPoint2.Value, fintPDecimal)
                ElseIf intIDEqui = 34 Then
                    nUpDownInjec.Value = Math.Round(nUpDownInjec.Value, fintPDecimal)
                End If
            Else
                nUpDowSetPoint2.Value = 0
                nUpDownInjec.Value = 0
                ' From here on a missing value throws instead of only flagging. Execution jumps to
                ' the outer Catch, so CTRLA through ERRD, the grid and the retransmission controls
                ' are not loaded and the result is False.
                Throw New System.Exception("An exception has occurred.")
            End If

            'Controle e Alarme 1
            'CTRLA
            '*****************************************************************************
            'BIT 0-3 CONTROLE E ALARME 1
            'BIT 4-7 CONTROLE E ALARME 2
            '*****************************************************************************
            'CTRL_H	            ~   	    CTRL_L		
            '	0	Saida alarme	    X	        NÃO USADO
            '	1	Saida Controle 1	0	        NÃO CONTROLE DIRETO
            '   1	Saida Controle 1	1	        CONTROLE DIRETO
            ' 2-15	NÃO USADO	        NÃO USADO	NÃO USADO
            ' 2	Saida Controle 2	X	        NÃO USADO
            '
            'CTRL_H	            ~   	    CTRL_L		
            '	X	AUTO MANUAL	0	        MIN 2 HIST ALT
            '   X	AUTO MANUAL	1	        MIN 2 HIST BAIXO
            'X	SAIDA CONTROLE	X	        NÃO USADO
            '******************************************************************************

            Dim intVarAlarmShift As Integer = 0
            ' intAuxShift holds the upper nibble of CTRLA, whose meaning depends on the equipment
            ' ID.
            Dim intAuxShift As Integer = 0
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'CTRLA' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then

                Try
                    ' CTRLA keeps the alarm 1 variable in the low nibble. The upper nibble is
                    ' taken by Floor(value / 16) And 15 and goes to the alarm 2 variable for ID
                    ' 19. For 18 (0x12), alarm 1 gets index 2 and the second combo gets index 1.
                    If intIDEqui = 19 Then
                        'Extracting and selecting the nulling bits
                        intVarAlarmShift = CLng(sngValue) And 15
                        cmbVarAlarm1.SelectedIndex = intVarAlarmShift

                        sngValue = Math.Floor(sngValue / 16)
                        intAuxShift = CLng(sngValue) And 15
                        cmbVarAlarm2.SelectedIndex = intAuxShift
                    ElseIf intIDEqui = 34 Then
                        'Extracting and selecting the nulling bits
                        intVarAlarmShift = CLng(sngValue) And 15
                        ' For ID 34 the upper nibble selects the auto/manual mode instead of an
                        ' alarm 2 variable.
                        cmbVarAlarm1.SelectedIndex = intVarAlarmShift

                        sngValue = Math.Floor(sngValue / 16)
                        intAuxShift = CLng(sngValue) And 15
                        cmbAutoManual.SelectedIndex = intAuxShift
                    End If

                Catch ex As Exception

                    ' An index outside a combo's items lands here. All three combos are reset to
                    ' 0, and the load result is not lowered.
                    cmbVarAlarm1.SelectedIndex = 0
                    cmbVarAlarm2.SelectedIndex = 0
                    cmbAutoManual.SelectedIndex = 0

                End Try

            Else
                ' A missing CTRLA also just resets the combos without flagging the result.
                cmbVarAlarm1.SelectedIndex = 0
                cmbVarAlarm2.SelectedIndex = 0
                cmbAutoManual.SelectedIndex = 0
            End If

            ' TMDESC exists only for ID 34. It is taken without signed decoding or rounding, and
            ' an out-of-range value throws to the outer Catch.
            If intIDEqui = 34 Then
                strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'TMDESC' ;"
                sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
                If sngValue <> -1 Then
                    nUpDownTempDescongelar.Value = sngValue
                Else
                    nUpDownTempDescongelar.Value = 0
                    Throw New System.Exception("An exception has occurred.")
                End If
            End If


            'Leitura Modbus nos Equipamentos
            'SRET - Valor Percentagem para retransmissão
            Dim newblrx, newbly As Integer
            ' SRET comes from the equipment's _Modbus table rather than _Config, and only when the
            ' firmware is new enough for each ID.
            If intIDEqui = 34 Then

                ' For ID 34 the retransmission value needs firmware 1.1 or later. With version 1.0
                ' this block is skipped and the trackbar keeps its current value.
                If (intStatusVersion > 1) Or (intStatusVersion = 1 And intStatusRevision >= 1) Then
                    strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Modbus] WHERE Mnemonico = 'SRET' ;"
                    sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
                    If sngValue <> -1 Then
                        ' TrackBar.Value throws outside its Minimum..Maximum, which ends the load
                        ' through the outer Catch.
                        trbRetVal.Value = sngValue
                        lblRetVal.Text = sngValue.ToString + " %"

                        ' The percentage label is centred under the trackbar and placed 48 pixels
                        ' below its top. With trackbar X 10, width 200 and a label width of 40, X
                        ' = 10 + 100 - 20 = 90.
                        newblrx = trbRetVal.Location.X + (trbRetVal.Size.Width / 2) - (lblRetVal.Size.Width / 2)
                        newbly = trbRetVal.Location.Y + 48

                        lblRetVal.Location = New Point(newblrx, newbly)

                    Else
                        trbRetVal.Value = 0
                        Throw New System.Exception("An exception has occurred.")
                    End If
                End If
            ElseIf intIDEqui = 19 Then

                ' For ID 19 the threshold is version above 1, revision above 0, or version 1.0
                ' with intStatusUnidade at least 24. So 1.0 with 23 skips SRET, and 1.0 with 24
                ' reads it.
                If (intStatusVersion > 1) Or (intStatusVersion = 1 And intStatusRevision > 0) Or (intStatusVersion = 1 And intStatusRevision = 0 And intStatusUnidade >= 24) Then
                    strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Modbus] WHERE Mnemonico = 'SRET' ;"
                    sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
                    If sngValue <> -1 Then
                        trbRetVal.Value = sngValue
                    Else
                        trbRetVal.Value = 0
                        Throw New System.Exception("An exception has occurred.")
                    End If
                End If
            End If


            '------------------------------------------------------------------------------------------------------------------------------------------
            'Controle, bit 1 - Habilita Controle de Fim de Ajuste
            '
            ' 																		bit 1
            ' CTRL.Modbus																1 	                    0
            ' Composição do Valor         TABELA_DE_AJUSTE_HABILITADA		TABELA_DE_AJUSTE_DESABILITADA				
            '	0x1 													1						0
            '	0x2 													2						0
            '------------------------------------------------------------------------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------------------------------------------------------
            'Controle, bit 2 - Habilita Controle Linearização
            '
            ' 																		bit 2
            ' CTRL.Modbus																1 	                    0
            ' Composição do Valor         TABELA_DE_AJUSTE_HABILITADA		TABELA_DE_AJUSTE_DESABILITADA				
            '	0x2 													3						1
            '	0x4 													4						0
            '------------------------------------------------------------------------------------------------------------------------------------------

            'Verificar se está ativado ou não
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'CTRL' ;"
            ' CTRL holds two flags. Bit 0 has inverted sense: clear selects the XS enable option
            ' and set selects disable. Bit 1 set selects linearisation enabled. So 2 gives XS
            ' enabled with linearisation enabled, and 1 gives both disabled.
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then

                'CheckBox1 - Função XS Habita, bit 1
                bytbytConversion = CLng(sngValue) And &H1
                ' Setting one radio button of a group clears its partner, so only the option
                ' chosen here stays checked.
                If bytbytConversion = 0 Then
                    optCtlrXSHabilita.Checked = True
                Else
                    optCtrlXSDesabi.Checked = True
                End If

                'CheckBox2 - Função Linearização Habilita, bit 2
                bytbytConversion = CLng(sngValue) And &H2
                If bytbytConversion = 0 Then
                    optCtrlLinDesabi.Checked = True
                Else
                    optCtrlLinHabilita.Checked = True
                End If
            Else
                ' A missing CTRL clears two of the options and then aborts the rest of the load.
                optCtrlLinDesabi.Checked = False
                optCtlrXSHabilita.Checked = False

                Throw New System.Exception("An exception has occurred.")
            End If


            'Tabela de Ajuste - Tipo de Massa, bit 6
            '*****************************************************************************
            'TMASS		
            '	0x0	FUNÇÃO MASSA A SELECIONADA
            '	0x40	FUNÇÃO MASSA A NÃO SELECIONADA
            '******************************************************************************

            'Tabela de Ajuste - Burbulhamento, bit 4
            '*****************************************************************************
            '   BITS 0x20 E 0x10 SÃO USADOS PARA SELECIONAR A FUNÇÃO DO RELÉ 2
            '   PODE SER BURBULHAMENTO, REFERÊNCIA LIMPEZA OU 
            '   OU ALARME PADRÃO TOTAL OU ALARME DE FALHA ALARME DE FUNDO DE ESCALA ALARME UP RANGE ALARME DOWN RANGEL
            'TMASS		
            '	0x0	SEM BUBULHAMENO
            '	0x10	SÓ BURBULHAMENO
            '	0x20	SÓ REFERENCIA LIMPEZA
            '	0x30	SÓ BURBULHAMENO
            '******************************************************************************

            'Verificar o tipo de massa
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'TMASS' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                ' Only zero selects mass A. Any other stored value, including the 0x10 to 0x40
                ' flags described above, selects the other option, so those bits are not shown
                ' separately.
                If sngValue = 0 Then
                    optMassaA.Checked = True
                    optMassaOutros.Checked = False
                Else
                    optMassaA.Checked = False
                    optMassaOutros.Checked = True
                End If
            Else
                optMassaA.Checked = False
                ' When TMASS is missing, only optMassaA is cleared before the load aborts.
                Throw New System.Exception("An exception has occurred.")
            End If

            'Meta Xs
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'MXS' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                ' MXS and the dead band, filter and error values are assigned directly. They have
                ' no signed decoding, rounding or local guard, so a value outside a control's
                ' range ends the load through the outer Catch.
                nDUMetaXs.Value = sngValue
            Else
                nDUMetaXs.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'DA1 - Dead Band 1
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'DA1' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                nDUDA1.Value = sngValue
            Else
                nDUDA1.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'DA2 - Dead Band 2
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'DA2' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                nDUDA2.Value = sngValue
            Else
                nDUDA2.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'DA4 - Dead Band Alarme
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'DA4' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                nDUDA4.Value = sngValue
            Else
                nDUDA4.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'Filtro
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'FILD' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                nDUFiltroDefa.Value = sngValue
            Else
                nDUFiltroDefa.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'Erro por Defasagem
            strSQLCMD = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'ERRD' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")
            If sngValue <> -1 Then
                nDUErroDefa.Value = sngValue
            Else
                nDUErroDefa.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'Acerta informação apresentada nos controlos da tela de ajuste
            Sub_PopulateGridLin()
            ' The linearisation grid and the retransmission controls are refreshed only when
            ' nothing above threw.
            SubUpdateCtrlRetrans()

        Catch ex As Exception
            ' The error text goes only to debug output; callers see nothing but the False result.
            Debug.Print("Erro: " + ex.Message)
            FunBlnUpdateControlsWBT306 = False
        End Try

    End Function

    ''' <summary>
    ''' Writes every shown value back under its mnemonic. A failed write lowers the result but does
    ''' not stop later writes, so a save can be partial. Returns True only when all writes and both
    ''' trailing save functions report success. Unlike the load method, it catches no exceptions.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_WBT306() As Boolean
        Dim sngValue As Single = 0
        ' The flag accumulates failures; a write that returns zero or less sets it False for good.
        Dim blnSavedSucessfull As Boolean = True
        Dim intIDEqui As Integer = Nothing
        Dim strEquipamento As String = ""
        Dim intStatusVersion As Integer = Nothing
        Dim intStatusRevision As Integer = Nothing
        Dim intStatusUnidade As Integer = Nothing

        'Verificar a qual equipamento se referem os dados
        Sub_GetIDandNomeEqui(intIDEqui, strEquipamento)

        'Identificar a versão e revsão do Firmware
        Call Mod_Comm.FunGetFirmwareVersion(intStatusVersion, intStatusRevision, intStatusUnidade)

        'CONFIG - Ponto Decimal
        Dim intPontoDecimal As Integer = cmbPontoDecimal.SelectedIndex
        ' The saved decimal count comes from the combo as it is now, not from fintPDecimal, so a
        ' changed selection affects the rounding of every value saved below.
        sngValue = intPontoDecimal
        ' A return above zero from MDBFunInt_UpdateConfigWBT306 is treated as success; anything
        ' else only lowers the flag.
        If MDBFunInt_UpdateConfigWBT306("PDMA", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        'CONFIG - Offset
        sngValue = Math.Round(nUpDowOffSet.Value, intPontoDecimal)
        If sngValue < 0 Then
            ' Negatives become 16-bit two's complement, so -10 is saved as 65536 - 10 = 65526. The
            ' load method turns it back into -10.
            sngValue = 65536 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("OSETMA", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        'CONFIG - Indicação Superior
        sngValue = Math.Round(nUpDowIndMax.Value, intPontoDecimal)
        If sngValue < 0 Then
            sngValue = 65536 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("ENGH", sngValue) > 0 Then
        Else
            blnSavedSucessfull = False
        End If

        'CONFIG - Indicação Inferior
        sngValue = Math.Round(nUpDowIndMin.Value, intPontoDecimal)
        If sngValue < 0 Then
            sngValue = 65536 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("ENGL", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        '*****************************************************************
        'CONFIG - LCB - Condições Alarme 2
        '*****************************************************************
        'gui.Funções.WBT306: Sub_atualizarInterface_alarmes_Tela3()
        '*****************************************************************
        'BIT 0 - 3: CONDIÇÃO ALARME 1
        'BIT 4: CONDIÇÃO ALARME 2
        '*****************************************************************
        'CAL_H	~       CAL_L	
        '----------------------------------
        '	0	        X	    NENHUM
        '   1           X	    MAIOR
        '	2	        X	    MENOR
        '	3	        X	    HISTERESE
        '----------------------------------
        '	X	        0	    MIN2_HIST_ALT
        '	X	        1	    MIN2_HIST_BAIXO
        '*****************************************************************

        Dim bytbytConversion As Byte = 0
        ' Starts the packed CAL word with the alarm 1 condition index in the low nibble.
        sngValue = fcmbCondAlarme(1).SelectedIndex


        ' The Byte holds the alarm 2 index times 16 as long as the index is at most 15 (15 * 16 =
        ' 240).
        bytbytConversion = fcmbCondAlarme(2).SelectedIndex

        'Muda de seleção 0 a 3 para posição de bits < 7:4> = 0-3.
        bytbytConversion *= 16

        'Adiciona o valor de warning dos bits superiores <bit 7:4> para baixo <bit 3:0>
        sngValue = CLng(sngValue) Or bytbytConversion

        ' The packed word is the reverse of the load split. Alarm 1 index 3 and alarm 2 index 1
        ' give 3 Or 16 = 19.
        If MDBFunInt_UpdateConfigWBT306("CAL", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If
        '*****************************************************************

        'CONFIG - Histerese 1
        'Valor de Histerese do Alarme1
        sngValue = Math.Round(nUpDowHisterese1.Value, intPontoDecimal)
        If sngValue < 0 Then
            sngValue = 65536 - (sngValue * -1)
        End If
        ' Hysteresis values follow the same round-then-encode path as the indication limits.
        If MDBFunInt_UpdateConfigWBT306("HAL1", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If
        'CONFIG - Histerese 2
        'Valor de Histerese do Alarme2
        sngValue = Math.Round(nUpDowHisterese2.Value, intPontoDecimal)
        If sngValue < 0 Then
            sngValue = 65536 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("HAL2", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        'CONFIG - Tempo de Espera 1
        'Validade de Espera do Alarme1 - Agora é válido tanto para o WBT306 como para o WUG308
        sngValue = Math.Round(nUpDowTEspera1.Value, intPontoDecimal)
        If sngValue < 0 Then
            sngValue = 65536 - (sngValue * -1)
        End If
        ' The alarm 1 delay is rounded to the chosen decimals as well, matching the rounding
        ' applied when it was loaded.
        If MDBFunInt_UpdateConfigWBT306("DAL1", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        'CONFIG - SetPoint 1
        sngValue = Math.Round(nUpDowSetPoint1.Value, intPontoDecimal)
        If sngValue < 0 Then
            sngValue = 65536 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("SPAL1", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        'Inicializar variáveis
        Dim intVarAlarmShift As Integer = 0
        ' These shift variables are reused below for several packed words, including CTRLA, MASRL
        ' and CTRL.
        Dim intAutoManuShift As Integer = 0
        Dim intOutput1ReleShift As Integer = 0
        Dim intOutput2ReleShift As Integer = 0
        Dim intOutputBacklightShift As Integer = 0
        Dim intOutputLogicShift As Integer = 0

        ' ID 34 saves DAL2 and SPAL2 from the interval and injection controls, plus CTRLA with
        ' auto/manual, TMDESC and a fixed relay word. ID 19 saves them from its own controls. For
        ' any other ID none of these mnemonics are written.
        If intIDEqui = 34 Then

            'CONFIG - Intervalo de Injecção
            'Intervalo de Injecção - Apenas válido para o WUG308
            sngValue = Math.Round(nUpDownIntervalo.Value, intPontoDecimal)
            If sngValue < 0 Then
                sngValue = 65536 - (sngValue * -1)
            End If
            If MDBFunInt_UpdateConfigWBT306("DAL2", sngValue) > 0 Then

            Else
                blnSavedSucessfull = False
            End If

            'CONFIG - SetPoint 2
            sngValue = Math.Round(nUpDownInjec.Value, intPontoDecimal)
            If sngValue < 0 Then
                sngValue = 65536 - (sngValue * -1)
            End If
            If MDBFunInt_UpdateConfigWBT306("SPAL2", sngValue) > 0 Then

            Else
                blnSavedSucessfull = False
            End If


            'Variável de Controlo
            'Alarm 1
            'BIT 0 - 3 : Alarm 1
            'BIT 4 - 7 : Auto Manual
            'Verificar informação de configuração de parâmetros existentes
            intVarAlarmShift = cmbVarAlarm1.SelectedIndex
            ' For ID 34 CTRLA is packed as auto/manual index times 16 Or alarm 1 index. Indexes 2
            ' and 1 give 16 Or 2 = 18.
            intAutoManuShift = cmbAutoManual.SelectedIndex


            'Adicionar informação de configuração dos parâmetros
            sngValue = CLng(intAutoManuShift * 16) Or intVarAlarmShift

            'Enviar string configuração para o Modbus
            If MDBFunInt_UpdateConfigWBT306("CTRLA", sngValue) > 0 Then

            Else
                blnSavedSucessfull = False
            End If

            'CONFIG - TempDescongelar
            sngValue = Math.Round(nUpDownTempDescongelar.Value, intPontoDecimal)
            If sngValue < 0 Then
                ' &H10000 equals 65536, so this is the same negative encoding used above.
                sngValue = &H10000 - (sngValue * -1)
            End If
            If MDBFunInt_UpdateConfigWBT306("TMDESC", sngValue) > 0 Then

            Else
                blnSavedSucessfull = False
            End If


            'CONFIG - Alarm Output Relay
            intOutput1ReleShift = 1
            ' For ID 34 the relay functions are fixed rather than taken from the hidden combos.
            intOutput2ReleShift = 2

            ' MASRL places relay 1 from bit 0, relay 2 from bit 2 (times 4), backlight from bit 4
            ' (times 16) and logic from bit 6 (times 64). Backlight and logic stay 0. With the
            ' fixed 1 and 2 this gives 1 Or 8 = 9.
            sngValue = CInt(intOutput1ReleShift) Or ((CInt(intOutput2ReleShift)) * 4) Or ((CInt(intOutputBacklightShift)) * 16) Or ((CInt(intOutputLogicShift)) * 64)

            If MDBFunInt_UpdateConfigWBT306("MASRL", sngValue) > 0 Then

            Else
                blnSavedSucessfull = False
            End If

            ' SRET is saved under the same firmware condition used when loading it for ID 34, so a
            ' value never read is never written.
            If ((intStatusVersion > 1) Or (intStatusVersion = 1 And intStatusRevision >= 1)) Then

                sngValue = trbRetVal.Value
                If MDBFunInt_UpdateConfigWBT306("SRET", sngValue) > 0 Then

                Else
                    blnSavedSucessfull = False
                End If
            End If

        ElseIf intIDEqui = 19 Then

            'CONFIG - Alarm Delay 2
            sngValue = Math.Round(nUpDowTEspera2.Value, intPontoDecimal)
            If sngValue < 0 Then
                sngValue = 65536 - (sngValue * -1)
            End If
            If MDBFunInt_UpdateConfigWBT306("DAL2", sngValue) > 0 Then

            Else
                blnSavedSucessfull = False
            End If

            'SetPoint 2
            sngValue = Math.Round(nUpDowSetPoint2.Value, intPontoDecimal)
            If sngValue < 0 Then
                sngValue = 65536 - (sngValue * -1)
            End If
            If MDBFunInt_UpdateConfigWBT306("SPAL2", sngValue) > 0 Then

            Else
                blnSavedSucessfull = False
            End If

            'Variável de Controlo
            'Alarm 1
            'BIT 0 - 3 : Alarm 1
            'BIT 4 - 7 : Alarm 2
            'Verificar informação de configuração de parâmetros existentes
            intVarAlarmShift = cmbVarAlarm1.SelectedIndex
            ' For ID 19 the upper nibble of CTRLA carries the alarm 2 variable instead of
            ' auto/manual.
            intAutoManuShift = cmbVarAlarm2.SelectedIndex


            'Adicionar informação de configuração dos parâmetros
            intAutoManuShift *= 16
            ' Alarm 1 index 2 and alarm 2 index 1 give 2 Or 16 = 18, matching the split done by
            ' the load method.
            sngValue = CInt(intVarAlarmShift) Or intAutoManuShift

            'Enviar string configuração para o Modbus
            If MDBFunInt_UpdateConfigWBT306("CTRLA", sngValue) > 0 Then

            Else
                blnSavedSucessfull = False
            End If

            'CONFIG - Alarm Output Relay
            intOutput1ReleShift = cmbAl1Rele.SelectedIndex
            intOutput2ReleShift = cmbAl2Rele.SelectedIndex

            ' For ID 19 the relay indexes come from the combos. Relay 1 index 2 and relay 2 index
            ' 1 give 2 Or 4 = 6.
            sngValue = CInt(intOutput1ReleShift) Or ((CInt(intOutput2ReleShift)) * 4) Or ((CInt(intOutputBacklightShift)) * 16) Or ((CInt(intOutputLogicShift)) * 64)

            If MDBFunInt_UpdateConfigWBT306("MASRL", sngValue) > 0 Then

            Else
                blnSavedSucessfull = False

            End If

            ' Matches the firmware check in the load method for ID 19, including the 1.0 case with
            ' intStatusUnidade of at least 24.
            If (intStatusVersion > 1) Or (intStatusVersion = 1 And intStatusRevision > 0) Or (intStatusVersion = 1 And intStatusRevision = 0 And intStatusUnidade >= 24) Then
                sngValue = trbRetVal.Value
                If MDBFunInt_UpdateConfigWBT306("SRET", sngValue) > 0 Then

                Else
                    blnSavedSucessfull = False
                End If
            End If

        End If

        'CONFIG - Controle e Alarme
        'Verificar informação de configuração de parâmetros existentes
        Dim strSQLCMD As String = "SELECT * FROM [" + strEquipamento + "_Config] WHERE Mnemonico = 'CTRL' ;"
        ' Bit 0 of CTRL is taken from the value already stored, not from the XS radio buttons, so
        ' saving keeps the stored XS state. Only bit 1 comes from the form.
        sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQLCMD, "Mnemonico")

        If sngValue <> -1 Then
            'Alterar valores para bits de forma a compará-lo com a mesma base
            Dim intXSBit As Integer = CLng(sngValue) And &H1
            ' A stored bit 0 is copied through unchanged, so 1 stays 1 and 0 stays 0.
            If intXSBit = 0 Then
                intVarAlarmShift = 0
            Else
                intVarAlarmShift = 1
            End If
        End If


        'Adicionar informação de configuração dos parâmetros
        If optCtrlLinHabilita.Checked = True Then
            intAutoManuShift = 1
        Else
            intAutoManuShift = 0
        End If

        ' The linearisation flag moves to bit 1. With stored bit 0 set and linearisation checked,
        ' 1 Or 2 = 3 is written.
        intAutoManuShift *= 2
        sngValue = CInt(intVarAlarmShift) Or intAutoManuShift

        'Enviar string configuração para o Modbus
        If MDBFunInt_UpdateConfigWBT306("CTRL", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        '*************************************************
        'TMASS - Tipo de Massa
        ' 0x0	Massa KG	(HABILITA) 
        ' 0x1	Massa Temp	(DESABILITA) 
        '**************************************************

        'Tipo de Massa
        If optMassaA.Checked = True Then
            ' Only 0 or 1 is written. A stored nonzero value such as 0x40 that loaded as the other
            ' option is saved back as 1.
            sngValue = 0
        Else
            sngValue = 1
        End If

        If MDBFunInt_UpdateConfigWBT306("TMASS", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        'MXS
        '************************************************************************
        'TABELA DE AJUSTE MAX
        '************************************************************************
        'VALOR PERCENTUAL  (---- :  ---- %)
        '************************************************************************

        sngValue = CSng(nDUMetaXs.Value)
        ' The percentage values are converted to Single without rounding to the chosen decimals;
        ' only negatives are encoded.
        If sngValue < 0 Then
            sngValue = &H10000 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("MXS", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If


        'DA1 - Dead Band 1
        '************************************************************************
        'Banda de dead Band Posição 1 sobre X
        '************************************************************************
        'TABELA DE AJUSTE MAX
        '************************************************************************
        'VALOR PERCENTUAL  (---- :  ---- %)
        '************************************************************************
        sngValue = CSng(nDUDA1.Value)
        If sngValue < 0 Then
            sngValue = &H10000 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("DA1", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If


        'DA2 - Dead Band 2
        '************************************************************************
        'Banda de dead Band Posição 1 sobre X
        '************************************************************************
        'TABELA DE AJUSTE MAX
        '************************************************************************
        'VALOR PERCENTUAL  (---- :  ---- %)
        '************************************************************************
        sngValue = CSng(nDUDA2.Value)
        If sngValue < 0 Then
            sngValue = &H10000 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("DA2", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If


        'DA4 - Dead Band Alarme
        sngValue = CSng(nDUDA4.Value)
        If sngValue < 0 Then
            sngValue = &H10000 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("DA4", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If


        'FILD - Valor percentual de filtro
        sngValue = CSng(nDUFiltroDefa.Value)
        If sngValue < 0 Then
            sngValue = &H10000 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("FILD", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        'ERRD - Erro por defasagem
        sngValue = CSng(nDUErroDefa.Value)
        If sngValue < 0 Then
            sngValue = &H10000 - (sngValue * -1)
        End If
        If MDBFunInt_UpdateConfigWBT306("ERRD", sngValue) > 0 Then

        Else
            blnSavedSucessfull = False
        End If

        'Salvar parâmetros lineares e as opções de retransmissão
        blnSavedSucessfull = FunBln_SaveDBGridValueLin(intPontoDecimal) And blnSavedSucessfull
        ' VB's And does not short-circuit, so the grid save and then the retransmission save both
        ' run even after earlier failures. Their results are combined with the flag.
        blnSavedSucessfull = FunblnSaveDBCtrlRetrans(intPontoDecimal) And blnSavedSucessfull

        'Update data saved status 
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved Then
            ' The main window is told that the document changed whenever a file is open or saved,
            ' whatever the outcome of this save.
            frmMain.Sub_IndicarMudanca(True)
        End If

        ' The function result is set only here, from the accumulated flag.
        If blnSavedSucessfull = False Then
            FunBlnSalvarConfigDB_WBT306 = False
        Else
            FunBlnSalvarConfigDB_WBT306 = True
        End If

    End Function

#End Region


    ''' <summary>
    ''' Resets gDwlStdModbus to a one-element array and initialises the tab. It then fills the
    ''' controls from the database, ignoring the returned status, and finally removes tabControle so
    ''' that page is not shown.
    ''' </summary>
    Private Sub frmWBT306_Config_Load_1(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Iniciar Variaveis
        ReDim gDwlStdModbus(0)

        'Inicializar separador do WBT306
        Call Sub_InicializaWBT306()

        'Actualizar parâmetros existentes no separador do WBT306
        Call FunBlnUpdateControlsWBT306()

        'Esconder página temporária 
        tabWBT306.TabPages.Remove(tabControle)
    End Sub

End Class
