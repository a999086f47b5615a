' Moves one device's configuration between a per-equipment "_Config" table in Trab.mdb and the
' controls of this form, in both directions. Loading looks up each setting by its mnemonic and
' decodes it into combo boxes, option buttons and numeric controls. Saving reads the same controls
' back, encodes each value and writes it under the same mnemonic. The two functions mirror each
' other: 16-bit signed values, bit-packed flags and tenths scaling must be encoded exactly as they
' are decoded. Option Strict Off is what lets Singles go straight into indexes and Bytes and be
' combined with And and Or.
Option Strict Off

Imports Microsoft.VisualBasic.Compatibility
Partial Public Class frmWMT305_Config
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Reads each setting for the current equipment and pushes it into its control, with a default
	''' for any value that is missing or rejected. A failure never stops the load: every later
	''' setting is still read, and only the result records that something went wrong. Grids,
	''' coefficient lists and retransmission controls are refreshed near the end, after the options
	''' they depend on have been set.
	''' </summary>
	Function FunBlnUpdateControlsWMT305() As Boolean
        ''***********************************************************************************************
        ''Descrição
        ''Função que trata o todos os dados para inicializar a tela
        ''Recebe
        ''
        ''Retorna
        ''sucesso ou nao
        ''***********************************************************************************************
        Try
            ' Starts True and is only ever set to False below, never back to True. A single
            ' missing or rejected value therefore makes the whole result False, while the rest of
            ' the form still loads.
            FunBlnUpdateControlsWMT305 = True

            Dim strSQL As String = Nothing
            Dim sngTemp As Single = 0.0#
            Dim intIDDispositivo As Integer = 0
            Dim strNomeEqui As String = ""

            ''Holds the current firmware version
            Dim intMajor As Integer = 0
            Dim intMinor As Integer = 0
            Dim intPatch As Integer = 0

            Call FunGetFirmwareVersion(intMajor, intMinor, intPatch)

            ' Supplies the device ID and equipment name used below. The name selects the
            ' "<name>_Config" table, and the ID gates the device-specific sections.
            Call Sub_GetIDandNomeEqui(intIDDispositivo, strNomeEqui)

            ''ponto decimal
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PDMA' ;"
            ' Each lookup selects the row for one mnemonic. A result of -1 is treated as "not
            ' found" and sends the code to the default branch.
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                ' The Single is converted implicitly to the combo index. fintPDecimal is kept
                ' because the hysteresis and timer values below are rounded to this many decimals,
                ' so this setting must be loaded first.
                cmbPontoDecimal.SelectedIndex = sngTemp
                fintPDecimal = sngTemp
            Else
                ' If the decimal point is missing, it falls back to no decimals and clears the
                ' result.
                FunBlnUpdateControlsWMT305 = False
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If
            '' condicao de alarme 1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TPAL1' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            Dim bytTemp As Byte = 0
            If sngTemp <> -1 Then
                ' Only the low two bits choose the alarm condition, giving an index from 0 to 3.
                ' For example, a stored 6 gives 6 And 3 = 2, which selects the third entry.
                bytTemp = sngTemp And &H3
                fcmbCondAlarme(1).SelectedIndex = bytTemp

            Else
                FunBlnUpdateControlsWMT305 = False
                fcmbCondAlarme(1).SelectedIndex = 0
            End If

            '' condicao de alarme 2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TPAL2' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            ' Decoded the same way as alarm 1: the low two bits give the combo index, and the
            ' failure path falls back to index 0.
            If sngTemp <> -1 Then
                bytTemp = sngTemp And &H3
                fcmbCondAlarme(2).SelectedIndex = bytTemp

            Else
                FunBlnUpdateControlsWMT305 = False
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            ''histerese 1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'HAL1' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            ' Values are stored as unsigned 16-bit words. After decoding, the control value is
            ' rounded to fintPDecimal decimals, so the decimal point read above affects what is
            ' shown here.
            If sngTemp <> -1 Then
                ' Two's-complement decode of a 16-bit word. For example, 65531 becomes -(65536 -
                ' 65531) = -5. Values up to and including 32768 are used unchanged.
                If sngTemp > 32768.0# Then
                    nUpDowHisterese1.Value = -1 * (65536 - sngTemp)
                Else
                    ' A value outside the control's Minimum and Maximum makes the NumericUpDown
                    ' setter throw. The exception is caught here, so the field is set to 0 and
                    ' flagged instead of ending the whole load in the outer Catch.
                    Try
                        nUpDowHisterese1.Value = sngTemp
                    Catch ex As Exception
						FunBlnUpdateControlsWMT305 = False
                        nUpDowHisterese1.Value = 0.0#
                    End Try
                End If

                ''formatar o valor de acordo com o ponto decimal
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWMT305 = False
                nUpDowHisterese1.Value = 0.0#

            End If

            ''histerese 2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'HAL2' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            ' Same decode, range guard and rounding as hysteresis 1.
            If sngTemp <> -1 Then
                If sngTemp > 32768.0# Then
                    nUpDowHisterese2.Value = -1 * (65536 - sngTemp)
                Else
                    Try
                        nUpDowHisterese2.Value = sngTemp
                    Catch ex As Exception
						FunBlnUpdateControlsWMT305 = False
                        nUpDowHisterese2.Value = 0.0#
                    End Try
                End If
                ''formatar o valor de acordo com o ponto decimal
                nUpDowHisterese2.Value = Math.Round(nUpDowHisterese2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWMT305 = False
                nUpDowHisterese2.Value = 0.0#

            End If

            ''temporizacao 1 alarme 1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T1AL1' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            ' The four alarm timers use the same 16-bit signed decode, range guard and rounding as
            ' the hysteresis values.
            If sngTemp <> -1 Then
                If sngTemp > 32768.0# Then
                    nUDAl1T1.Value = -1 * (65536 - sngTemp)
                Else
                    Try
                        nUDAl1T1.Value = sngTemp
                    Catch ex As Exception
                        nUDAl1T1.Value = 0.0#
						FunBlnUpdateControlsWMT305 = False
                    End Try
                End If

                ''formatar o valor de acordo com o ponto decimal
                nUDAl1T1.Value = Math.Round(nUDAl1T1.Value, fintPDecimal)
            Else
                nUDAl1T1.Value = 0.0#
                FunBlnUpdateControlsWMT305 = False
            End If

            ''temporizacao 2 alarme 1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T2AL1' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                If sngTemp > 32768.0# Then
                    nUDAl1T2.Value = -1 * (65536 - sngTemp)
                Else
                    Try
                        nUDAl1T2.Value = sngTemp
                    Catch ex As Exception
                        nUDAl1T2.Value = 0.0#
						FunBlnUpdateControlsWMT305 = False
                    End Try
                End If

                ''formatar o valor de acordo com o ponto decimal
                nUDAl1T2.Value = Math.Round(nUDAl1T2.Value, fintPDecimal)
            Else
                nUDAl1T2.Value = 0.0#
                FunBlnUpdateControlsWMT305 = False
            End If

            ''temporizacao 1 alarme 2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T1AL2' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                If sngTemp > 32768.0# Then
                    nUDAl2T1.Value = -1 * (65536 - sngTemp)
                Else
                    Try
                        nUDAl2T1.Value = sngTemp
                    Catch ex As Exception
                        nUDAl2T1.Value = 0.0#
						FunBlnUpdateControlsWMT305 = False
                    End Try
                End If

                ''formatar o valor de acordo com o ponto decimal
                nUDAl2T1.Value = Math.Round(nUDAl2T1.Value, fintPDecimal)
            Else
                nUDAl2T1.Value = 0.0#
                FunBlnUpdateControlsWMT305 = False
            End If

            ''temporizacao 2 alarme 2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T2AL2' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                If sngTemp > 32768.0# Then
                    nUDAl2T2.Value = -1 * (65536 - sngTemp)
                Else
                    Try
                        nUDAl2T2.Value = sngTemp
                    Catch ex As Exception
                        nUDAl2T2.Value = 0.0#
						FunBlnUpdateControlsWMT305 = False
                    End Try
                End If

                ''formatar o valor de acordo com o ponto decimal
                nUDAl2T2.Value = Math.Round(nUDAl2T2.Value, fintPDecimal)
            Else
                nUDAl2T2.Value = 0.0#
                FunBlnUpdateControlsWMT305 = False
            End If


            ''Set Point AL1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SPAL1' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            ' Set points are decoded as 16-bit signed values like the fields above. Unlike them,
            ' they are not rounded to the decimal setting here.
            If sngTemp <> -1 Then
                If sngTemp > 32768.0# Then
                    nUpDowSetPoint1.Value = -1 * (65536 - sngTemp)
                Else
                    Try
                        nUpDowSetPoint1.Value = sngTemp
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0.0#
						FunBlnUpdateControlsWMT305 = False
                    End Try
                End If
            Else
                nUpDowSetPoint1.Value = 0.0#
                FunBlnUpdateControlsWMT305 = False
            End If

            ''Set Point AL2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SPAL2' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                If sngTemp > 32768.0# Then
                    nUpDowSetPoint2.Value = -1 * (65536 - sngTemp)
                Else
                    Try
                        nUpDowSetPoint2.Value = sngTemp
                    Catch ex As Exception
                        nUpDowSetPoint2.Value = 0.0#
						FunBlnUpdateControlsWMT305 = False
                    End Try
                End If
            Else
                nUpDowSetPoint2.Value = 0.0#
                FunBlnUpdateControlsWMT305 = False
            End If


            '' configuração de entrada

            'condição de curva
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ALIN' ;"
            ' ALIN is a bit field read four times, once per flag. Bit 1 selects the curve: clear
            ' means RF1 and set means RF2. For example, ALIN = 6 has bit 1 set, so curve RF2 and
            ' its tab are selected.
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                bytTemp = sngTemp And &H2
                ' Byte divided by 2 produces a Double that is converted back to Byte, which turns
                ' the masked value 2 into 1 and 0 into 0.
                bytTemp = bytTemp / 2
                If bytTemp = 0 Then
                    ' Selecting the matching tab keeps the visible page in step with the option
                    ' that was just checked.
                    optCurvaRF1.Checked = True
                    '' selecionando o tab correspondente
                    tabSelecionaCurvaRF.SelectTab(tabConfigRF1)
                Else
                    optCurvaRF2.Checked = True
                    '' selecionando o tab correspondente
                    tabSelecionaCurvaRF.SelectTab(tabConfigRF2)
                End If

            Else
                FunBlnUpdateControlsWMT305 = False
                optCurvaRF1.Checked = True
            End If

            '' Sinal RF 1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ALIN' ;"
            ' Bit 2 (mask 4) chooses the RF1 signal: clear means attenuation and set means phase
            ' shift (defasagem). With ALIN = 6, bit 2 is set, so the RF1 phase-shift tab is shown.
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                bytTemp = sngTemp And &H4
                bytTemp = bytTemp / 4
                If bytTemp = 0 Then
                    optSinalAtenuacao_RF1.Checked = True
                    tabLinPrm_RF1.SelectTab(tabAtenuacao_RF1)
                Else
                    optSinalDefasagem_RF1.Checked = True
                    tabLinPrm_RF1.SelectTab(tabDefasagem_RF1)
                End If

            Else
                FunBlnUpdateControlsWMT305 = False
                optSinalDefasagem_RF1.Checked = True
            End If

            'condição de SINAL RF 2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ALIN' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                ' Bit 3 (mask 8) makes the same choice for RF2. With ALIN = 6, bit 3 is clear, so
                ' RF2 shows attenuation.
                bytTemp = sngTemp And &H8
                bytTemp = bytTemp / 8
                If bytTemp = 0 Then
                    optSinalAtenuacao_RF2.Checked = True
                    tabLinPrm_RF2.SelectTab(tabAtenuacao_RF2)
                Else
                    optSinalDefasagem_RF2.Checked = True
                    tabLinPrm_RF2.SelectTab(tabDefasagem_RF2)
                End If

            Else
                FunBlnUpdateControlsWMT305 = False
                optSinalDefasagem_RF2.Checked = True
            End If


            'condição de entrada digital
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ALIN' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                ' Bit 0 is the digital input flag and needs no shift. ALIN = 6 leaves it
                ' unchecked, while ALIN = 7 would check it.
                bytTemp = sngTemp And &H1
                bytTemp = bytTemp
                If bytTemp = 1 Then
                    optEntradaDigital.Checked = True

                Else
                    optEntradaDigital.Checked = False
                End If

            Else
                FunBlnUpdateControlsWMT305 = False
                optEntradaDigital.Checked = False
            End If

            ''Frequência
            If intIDDispositivo = 36 Or intIDDispositivo = 37 Then

                ' The two frequency settings are read only for device IDs 36 and 37. For other
                ' devices these controls keep whatever value they already had.
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FRE1' ;"
                sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If sngTemp <> -1 Then
                    nUDFrequencia1.Value = sngTemp
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUDFrequencia1.Value = sngTemp
                End If

                ''frequencia 2
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FRE2' ;"
                sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If sngTemp <> -1 Then
                    nUDFrequencia2.Value = sngTemp
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUDFrequencia2.Value = sngTemp

                End If

            End If

            ''Frequência - Defasagem/Atenuação
            If intIDDispositivo = 38 Or intIDDispositivo = 39 Or intIDDispositivo = 41 Or intIDDispositivo = 42 Then

                ''Defasagem Freq 1
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = '" & "FRE1_DEF" & "' ;"
                ' Phase-shift and attenuation values for both RF channels are read only for device
                ' IDs 38, 39, 41 and 42.
                sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If sngTemp <> -1 Then
                    nUD_Def_RF1.Value = sngTemp
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUD_Def_RF1.Value = sngTemp
                End If

                ''Atenuação Freq 1
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = '" & "FRE1_ATEN" & "' ;"
                sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If sngTemp <> -1 Then
                    nUD_Aten_RF1.Value = sngTemp
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUD_Aten_RF1.Value = sngTemp
                End If


                ''Defasagem Freq 2
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = '" & "FRE2_DEF" & "' ;"
                sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If sngTemp <> -1 Then
                    nUD_Def_RF2.Value = sngTemp
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUD_Def_RF2.Value = sngTemp

                End If

                ''Atenuação Freq 2
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = '" & "FRE2_ATEN" & "' ;"
                sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If sngTemp <> -1 Then
                    nUD_Aten_RF2.Value = sngTemp
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUD_Aten_RF2.Value = sngTemp

                End If


            End If

            'Habilita Compensação temperatura
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'CTRL_COMP' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            ' Two flags live in CTRL_COMP, and both are inverted: bit 0 clear means compensation
            ' enabled, and bit 1 clear means automatic. For example, CTRL_COMP = 2 gives
            ' compensation enabled in manual mode.
            If sngTemp <> -1 Then
                'verficando o bit de habilitação de compensação de temperatura
                bytTemp = sngTemp And &H1
                If bytTemp = 0 Then
                    ' habilitar
                    optHabilitaCompTemp.Checked = True
                Else
                    ' desabilitar
                    optDesabilitaCompTemp.Checked = True
                End If

                'verificando a flag de controle manual auto
                bytTemp = sngTemp And &H2
                If bytTemp = 0 Then
                    ' automática
                    optCompTemp_Aut.Checked = True
                Else
                    ' manual
                    optCompTemp_Manual.Checked = True
                End If

            Else
                ' When the row is missing, the form falls back to compensation disabled and manual
                ' control.
                FunBlnUpdateControlsWMT305 = False
                optDesabilitaCompTemp.Checked = True
                optCompTemp_Manual.Checked = True
            End If

            ''intevalo lógico de limpeza automática
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'INT_LIMP' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                ' The cleaning interval, injection interval and freeze duration are copied
                ' directly with no decoding. They are rounded to whole numbers when saved.
                nUDIntevalo.Value = sngTemp
            Else
                FunBlnUpdateControlsWMT305 = False
                nUDIntevalo.Value = sngTemp
            End If

            ''inteválo garantido de injeção
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'INJE_TEMP' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                nUDInjecao.Value = sngTemp
            Else
                FunBlnUpdateControlsWMT305 = False
                nUDInjecao.Value = sngTemp
            End If

            '' Duração do congelamento
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'CONGEL_TEMP' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                nUDCongelar.Value = sngTemp
            Else
                FunBlnUpdateControlsWMT305 = False
                nUDCongelar.Value = sngTemp
            End If

            '' Número de Amostras (antenas)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'IOFR' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                nUDAntenasAr.Value = sngTemp
            Else
                ' The antenna count defaults to 1 rather than 0 when its row is missing.
                nUDAntenasAr.Value = 1
                FunBlnUpdateControlsWMT305 = False
      
            End If

            ' The log package count and logging interval exist only for device IDs 38, 39, 41 and
            ' 42, matching the save side.
            If intIDDispositivo = 38 Or intIDDispositivo = 39 Or intIDDispositivo = 41 Or intIDDispositivo = 42 Then
                '' Pacotes no LOG   
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PLOG' ;"
                sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                If sngTemp <> -1 Then
                    ' The package count is capped at 65000. For example, a stored 70000 is shown
                    ' as 65000.
                    If sngTemp > 65000.0# Then
                        nUD_QtdePacotes.Value = 65000
                    Else
                        nUD_QtdePacotes.Value = sngTemp
                    End If
                Else
                    nUD_QtdePacotes.Value = 0.0
                    FunBlnUpdateControlsWMT305 = False
                End If

                ''Data Logger intervalo - ILOG
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ILOG' ;"
                sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                If sngTemp <> -1 Then
                    nUDDataLoggerIntervalo.Value = sngTemp
                Else
                    ' The logging interval defaults to 10 when its row is missing.
                    nUDDataLoggerIntervalo.Value = 10
                    FunBlnUpdateControlsWMT305 = False
                End If

            End If

            ''Unidades de temperatura
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'UTEMP' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                ' UTEMP 0 means Celsius and 1 means Fahrenheit; any other value selects Kelvin. If
                ' the row is missing, no unit option is changed.
                If sngTemp = 0.0# Then
                    optTempC.Checked = True
                ElseIf sngTemp = 1.0# Then
                    optTempF.Checked = True
                Else
                    optTempK.Checked = True
                End If
            Else
                FunBlnUpdateControlsWMT305 = False

            End If

            ''Calibração
            '' populando o grid lineariadades CURVA 1

            Sub_PopulateGridLin()
            '' populando o grid lineariadades CURVA 2
            Sub_PopulateGridLin_RF2()

            ''atualiza o combo-box com as opções de coeficiente
            If optSinalAtenuacao_RF1.Checked Then
                ' The coefficient lists depend on the RF signal options that were set from ALIN
                ' above. For this reason the ALIN reads must stay before this point.
                Call Sub_AtualizaCoeficientes_ATEN
            Else
                Call Sub_AtualizaCoeficientes_DEF()
            End If

            ''atualiza o combo-box com as opções de coeficiente
            If optSinalAtenuacao_RF2.Checked Then
                Call Sub_AtualizaCoeficientes_ATEN_RF2
            Else
                Call Sub_AtualizaCoeficientes_DEF_RF2()
            End If

            'Retransmissão
            SubUpdateCtrlRetrans()
            ' Both retransmission blocks and the retransmission simulator are refreshed from the
            ' stored data after the main settings are in place.
            SubUpdateCtrlRetrans_2()
            SubUpdateSimuladorRetransmissao1()

            '' Tempo ausência de comunicação
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'VSEG' ;"
            sngTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTemp <> -1 Then
                ' VSEG is stored in tenths. For example, 25 is shown as 2.5, and the save path
                ' multiplies by 10 to reverse this.
                nUD_ValorDeSeguranca.Value = sngTemp / 10
            Else
                nUD_ValorDeSeguranca.Value = 1
                FunBlnUpdateControlsWMT305 = False
            End If


        Catch ex As Exception
            ' Any exception not handled by an inner Try ends the load at this point. It is logged,
            ' the result is set to False, and the user sees an error message.
            Debug.Print("Erro: " & ex.Message)
            FunBlnUpdateControlsWMT305 = False
            MsgBox("Erro ao abrir o arquivo de configuração. " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Function

        ''' <summary>
        ''' Writes every control back under its mnemonic, using the inverse of the encodings the
        ''' loader decodes. Each write that returns 0 or less marks the save as failed, but saving
        ''' continues through all remaining settings. The function returns True only if every write
        ''' and grid or retransmission save succeeded.
        ''' </summary>
        Function FunBlnSalvarConfigDB_WMT305() As Boolean
            ''********************************************************************************************************
            ''Descrição:
            ''Função que irá salvar os dados da tela no banco de dados para qualquer WMT305
            ''Recebe:
            ''----------------------------------------------------------------------------------------
            ''Retorna:
            ''sucesso ou nao
            ''**********************************************************************************************************
            Dim sngTemp As Single = 0.0#
            ' Cleared by any failed write and never set back to True, so it becomes the single
            ' success flag returned at the end.
            Dim blnSucesso As Boolean = True
            Dim intIDDispositivo As Integer = 0
            Dim strNomeEqui As String = ""

            ' Supplies the device ID that gates the device-specific writes below.
            Call Sub_GetIDandNomeEqui(intIDDispositivo, strNomeEqui)

      
            ''Holds the current firmware version
            Dim intMajor As Integer = 0
            Dim intMinor As Integer = 0
            Dim intPatch As Integer = 0

            Call FunGetFirmwareVersion(intMajor, intMinor, intPatch)

            ''Salva o ponto decimal
            Dim i As Integer = cmbPontoDecimal.SelectedIndex

            ' The decimal-point index is saved as the first value. It is then reused to round the
            ' signed fields and is passed to every grid and retransmission save.
            sngTemp = i
            If MDBFunInt_UpdateConfigWMT305("PDMA", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            '' Salva a condição de alarme 1
            sngTemp = fcmbCondAlarme(1).SelectedIndex

            If MDBFunInt_UpdateConfigWMT305("TPAL1", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            '' Salva a condição de alarme 2
            sngTemp = fcmbCondAlarme(2).SelectedIndex

            If MDBFunInt_UpdateConfigWMT305("TPAL2", sngTemp) <= 0 Then
                blnSucesso = False
            End If


            ''histerese 1
            sngTemp = Convert.ToSingle(Math.Round(nUpDowHisterese1.Value, i))
           
            ' Negative values are encoded as unsigned 16-bit two's complement. For example, -5
            ' becomes 65536 - 5 = 65531, which the loader decodes back to -5.
            If sngTemp < 0 Then
                sngTemp = 65536 - ((sngTemp) * -1)
            End If


            ' Each write counts as failed when MDBFunInt_UpdateConfigWMT305 returns 0 or less.
            If MDBFunInt_UpdateConfigWMT305("HAL1", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''histerese 2
            sngTemp = Convert.ToSingle(Math.Round(nUpDowHisterese2.Value, i))

            If sngTemp < 0 Then
                sngTemp = 65536 - ((sngTemp) * -1)
            End If

            If MDBFunInt_UpdateConfigWMT305("HAL2", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''temporizacao 1 alarme 1
            sngTemp = Convert.ToSingle(Math.Round(nUDAl1T1.Value, i))
            If sngTemp < 0 Then
                sngTemp = 65536 - ((sngTemp) * -1)
            End If

            If MDBFunInt_UpdateConfigWMT305("T1AL1", sngTemp) <= 0 Then
                blnSucesso = False
            End If


            ''temporizacao 2 alarme 1
            sngTemp = Convert.ToSingle(Math.Round(nUDAl1T2.Value, i))
            If sngTemp < 0 Then
                sngTemp = 65536 - ((sngTemp) * -1)
            End If

            If MDBFunInt_UpdateConfigWMT305("T2AL1", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''Set Point AL1
            sngTemp = Convert.ToSingle(Math.Round(nUpDowSetPoint1.Value, i))
            If sngTemp < 0 Then
                sngTemp = 65536 - ((sngTemp) * -1)
            End If

            ' Set points are rounded and encoded on save, while the loader does not round them.
            If MDBFunInt_UpdateConfigWMT305("SPAL1", sngTemp) <= 0 Then
                blnSucesso = False
            End If
           
            ''temporizacao 1 alarme 2
            sngTemp = Convert.ToSingle(Math.Round(nUDAl2T1.Value, i))
            If sngTemp < 0 Then
                sngTemp = 65536 - ((sngTemp) * -1)
            End If
            If MDBFunInt_UpdateConfigWMT305("T1AL2", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''temporizacao 2 alarme 2
            sngTemp = Convert.ToSingle(Math.Round(nUDAl2T2.Value, i))
            If sngTemp < 0 Then
                sngTemp = 65536 - ((sngTemp) * -1)
            End If
            If MDBFunInt_UpdateConfigWMT305("T2AL2", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''Set Point AL2
            sngTemp = Convert.ToSingle(Math.Round(nUpDowSetPoint2.Value, i))
            If sngTemp < 0 Then
                sngTemp = 65536 - ((sngTemp) * -1)
            End If

            If MDBFunInt_UpdateConfigWMT305("SPAL2", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''Frequência
            If intIDDispositivo = 36 Or intIDDispositivo = 37 Then

                ' The frequencies are rounded to whole numbers, ignoring the decimal-point
                ' setting, and are written only for device IDs 36 and 37.
                sngTemp = Convert.ToSingle(Math.Round(nUDFrequencia1.Value))

                If MDBFunInt_UpdateConfigWMT305("FRE1", sngTemp) <= 0 Then
                    blnSucesso = False
                End If

                ''frequencia 2
                sngTemp = Convert.ToSingle(Math.Round(nUDFrequencia2.Value))

                If MDBFunInt_UpdateConfigWMT305("FRE2", sngTemp) <= 0 Then
                    blnSucesso = False
                End If

            End If

            '' Defasagem/Atenuacao
            If intIDDispositivo = 38 Or intIDDispositivo = 39 Or intIDDispositivo = 41 Or intIDDispositivo = 42 Then

                ''Defasagem Freq 1
                sngTemp = Convert.ToSingle(Math.Round(nUD_Def_RF1.Value))

                ' The phase-shift and attenuation values are rounded to whole numbers and written
                ' only for device IDs 38, 39, 41 and 42.
                If MDBFunInt_UpdateConfigWMT305("FRE1_DEF", sngTemp) <= 0 Then
                    blnSucesso = False
                End If

                ' Atenuação Freq 1
                sngTemp = Convert.ToSingle(Math.Round(nUD_Aten_RF1.Value))

                If MDBFunInt_UpdateConfigWMT305("FRE1_ATEN", sngTemp) <= 0 Then
                    blnSucesso = False
                End If

                ''Defasagem Freq 2
                sngTemp = Convert.ToSingle(Math.Round(nUD_Def_RF2.Value))

                If MDBFunInt_UpdateConfigWMT305("FRE2_DEF", sngTemp) <= 0 Then
                    blnSucesso = False
                End If

                ' Atenuação Freq 2
                sngTemp = Convert.ToSingle(Math.Round(nUD_Aten_RF2.Value))

                If MDBFunInt_UpdateConfigWMT305("FRE2_ATEN", sngTemp) <= 0 Then
                    blnSucesso = False
                End If

            End If

            ' Configuracao da Entrada

            'calculando o valor
            Dim sngEntradaDigital_1 As Single = 0.0#
            Dim sngEntradaCurvaRF_2 As Single = 0.0#
            Dim sngSinalRF_1 As Single = 0.0#
            Dim sngSinalRF_2 As Single = 0.0#


            ' The ALIN bit field is built from four option states, one bit each, using the same
            ' layout the loader reads.
            If optEntradaDigital.Checked Then
                sngEntradaDigital_1 = 1.0#
            Else
                sngEntradaDigital_1 = 0.0#
            End If

            ''teste de curva
            If optCurvaRF1.Checked Then
                sngEntradaCurvaRF_2 = 0.0#
            Else
                sngEntradaCurvaRF_2 = 2.0#
            End If

            ''teste de SINAL RF
            If optSinalAtenuacao_RF1.Checked Then
                sngSinalRF_1 = 0.0#
            Else
                sngSinalRF_1 = 4.0#
            End If


            If optSinalAtenuacao_RF2.Checked Then
                sngSinalRF_2 = 0.0#
            Else
                sngSinalRF_2 = 8.0#
            End If

            ' Under Option Strict Off, Or on Singles converts them to integers and combines them
            ' bitwise. For example, digital input on, curve RF2, RF1 attenuation and RF2 phase
            ' shift give 1 Or 2 Or 0 Or 8 = 11.
            sngTemp = sngEntradaDigital_1 Or sngEntradaCurvaRF_2 Or sngSinalRF_1 Or sngSinalRF_2

            If MDBFunInt_UpdateConfigWMT305("ALIN", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            'Habilita compensacao de temperatura
            Dim intHabDesab As Integer = 0
            Dim intAutoMan As Integer = 0

            ' An inverted flag, matching the loader: bit 0 is set when compensation is disabled.
            If optHabilitaCompTemp.Checked Then
                intHabDesab = 0
            Else
                intHabDesab = 1
            End If

            If optCompTemp_Aut.Checked Then
                intAutoMan = 0
            Else
                intAutoMan = 2
            End If

            ' For example, compensation disabled with manual control gives 1 Or 2 = 3, and enabled
            ' with automatic control gives 0.
            sngTemp = intHabDesab Or intAutoMan

            If MDBFunInt_UpdateConfigWMT305("CTRL_COMP", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''intevalo lógico de limpeza automática
            sngTemp = Convert.ToSingle(Math.Round(nUDIntevalo.Value))

            If MDBFunInt_UpdateConfigWMT305("INT_LIMP", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''inteválo garantido de injeção
            sngTemp = Convert.ToSingle(Math.Round(nUDInjecao.Value))
            If MDBFunInt_UpdateConfigWMT305("INJE_TEMP", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            '' Duração do congelamento
            sngTemp = Convert.ToSingle(Math.Round(nUDCongelar.Value))
            If MDBFunInt_UpdateConfigWMT305("CONGEL_TEMP", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''config dos relés dos alarme e limpeza auto.
            Dim sngRele1 As Single = 0.0#
            ' MASRL packs three flags. Bit 0 is set when relay 1's combo is not at index 0, bit 1
            ' likewise for relay 2, and bit 2 when automatic cleaning is enabled. For example,
            ' both relays at a non-zero index with cleaning off gives 3.
            Dim sngRele2 As Single = 0.0#
            Dim sngLimpAuto As Single = 0.0#

            ''rele 1 = lógica positiva
            If cmbAl1Rele.SelectedIndex = 0 Then
                sngRele1 = 0.0#
            Else
                sngRele1 = 1.0#
            End If

            ''rele 2 - lógica positiva
            If cmbAl2Rele.SelectedIndex = 0 Then
                sngRele2 = 0.0#
            Else
                sngRele2 = 2.0#
            End If

            If optHabAutoLimp.Checked Then
                sngLimpAuto = 4.0#
            Else
                sngLimpAuto = 0.0#
            End If

            sngTemp = sngRele1 Or sngRele2 Or sngLimpAuto

            If MDBFunInt_UpdateConfigWMT305("MASRL", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''Filtro de entrada
            sngTemp = Convert.ToSingle(nUDFiltroEntrada.Value)
            ' The input filter and antenna count are written as they are, without rounding.
            If MDBFunInt_UpdateConfigWMT305("FLTIN", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            '' Numero de antenas
            sngTemp = Convert.ToSingle(nUDAntenasAr.Value)
            If MDBFunInt_UpdateConfigWMT305("IOFR", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            If intIDDispositivo = 38 Or intIDDispositivo = 39 Or intIDDispositivo = 41 Or intIDDispositivo = 42 Then

                ''Pacotes no LOG 
                sngTemp = Convert.ToSingle(nUD_QtdePacotes.Value)
                ' The log settings are written only for device IDs 38, 39, 41 and 42, the same set
                ' the loader reads them for.
                If MDBFunInt_UpdateConfigWMT305("PLOG", sngTemp) <= 0 Then
                    blnSucesso = False
                End If

                ''Intevalo data logger
                sngTemp = Convert.ToSingle(nUDDataLoggerIntervalo.Value)
                If MDBFunInt_UpdateConfigWMT305("ILOG", sngTemp) <= 0 Then
                    blnSucesso = False
                End If

            End If

            ''Unidade de temperatura
            If optTempC.Checked Then
                ' The unit encoding mirrors the loader: 0 for Celsius, 1 for Fahrenheit and 2 for
                ' Kelvin.
                sngTemp = 0.0#
            ElseIf optTempF.Checked Then
                sngTemp = 1.0#
            Else
                sngTemp = 2.0#
            End If

            If MDBFunInt_UpdateConfigWMT305("UTEMP", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''' Salvando a linearizacao
            If optSinalAtenuacao_RF1.Checked Then
                ' Only the coefficient set that matches each channel's selected signal type is
                ' saved here.
                Sub_SalvaCoeficientesATEN()
            Else
                Sub_SalvaCoeficientesDEFA()
            End If

            If optSinalAtenuacao_RF2.Checked Then
                Sub_SalvaCoeficientesATEN_RF2()
            Else
                Sub_SalvaCoeficientesDEFA_RF2()
            End If

            ' All four grid saves run regardless of signal type. Because And does not
            ' short-circuit, each save runs even after an earlier failure, and any False result
            ' clears blnSucesso.
            blnSucesso = FunBln_SaveDBGridValueLinDEF(i) And blnSucesso
            blnSucesso = FunBln_SaveDBGridValueLinDEF_RF2(i) And blnSucesso

            blnSucesso = FunBln_SaveDBGridValueLinATEN(i) And blnSucesso
            blnSucesso = FunBln_SaveDBGridValueLinATEN_RF2(i) And blnSucesso

            ''Salva Retransmissao
            blnSucesso = FunblnSaveDBCtrlRetrans(i) And blnSucesso

            If intIDDispositivo = 38 Or intIDDispositivo = 39 Or intIDDispositivo = 41 Or intIDDispositivo = 42 Then
                ' The second retransmission block is saved only for device IDs 38, 39, 41 and 42.
                blnSucesso = FunblnSaveDBCtrlRetrans_2(i) And blnSucesso
            End If

            ''Valor de seguranca
            sngTemp = Convert.ToSingle(nUD_ValorDeSeguranca.Value * 10)
            ' Stored in tenths, the inverse of the loader. For example, 2.5 is written as 25.
            If MDBFunInt_UpdateConfigWMT305("VSEG", sngTemp) <= 0 Then
                blnSucesso = False
            End If

            ''Salvar a atualiz
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' The main form is told about the change only when a file is open or has been
                ' saved.
                frmMain.Sub_IndicarMudanca(True)
            End If

            ' Returns the combined result of every write above.
            If Not blnSucesso Then
                FunBlnSalvarConfigDB_WMT305 = False
            Else
                FunBlnSalvarConfigDB_WMT305 = True
            End If

        End Function

	
End Class
