' Fills the WMT305 configuration form from a per-equipment table in the Trab.mdb Access database.
' FunBlnUpdateControlsWMT305 gets the connected equipment's code and name from Mod_Comm. It then
' queries the "<name>_Config" table one Mnemonico at a time through
' Mod_DataBase.MDBFunSng_GetValueFromConfig, treating -1 as a missing value. Each value becomes a
' control state: combo indexes, signed 16-bit alarm values, option buttons and tabs taken from
' single bits, and fields that only some equipment codes load. The decimal point is read first
' because later rounding uses fintPDecimal, and the grid and coefficient routines run after the
' options they test. Missing values fall back to defaults and make the result False.
Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only if every value it looked up was found and fitted its control. A missing
    ''' value does not stop the load: that step writes a default, clears the flag and moves on. Any
    ''' exception not caught by an inner Try ends the load at that point, and the controls already
    ''' set keep their new values.
    ''' </summary>
    Function FunBlnUpdateControlsWMT305() As Boolean
        Try
            'CONFIGURACAO LIDA COM SUCESSO
            FunBlnUpdateControlsWMT305 = True

            'VERSAO FEITA E HORAS DE USO
            Dim mstrSQL As String, mintCodEqui As Integer
            ' msngControleConfig is reused for every lookup below, and each block overwrites it
            ' before reading it.
            Dim mstrNomeEqui As String, msngControleConfig As Single

            'ENTRADAS ANALOGICAS
            Dim _
                muCodEqui, _
                muCodTipoEmissao, _
                muHardwareRevisao As Integer

            'PEGA A VERSAO DO FIRMWARE
            muCodEqui = 0
            muCodTipoEmissao = 0
            muHardwareRevisao = 0
            Call Mod_Comm.FunGetFirmwareVersion(muCodEqui, muCodTipoEmissao, muHardwareRevisao)

            'PEGA O ID E NOME DO EQUIPAMENTO CONECTADO
            mintCodEqui = 0
            mstrNomeEqui = ""
            ' mintCodEqui decides which equipment-specific blocks run further down (codes 36/37,
            ' and 38/39/41/42). mstrNomeEqui becomes the prefix of the table name "<name>_Config".
            Call Mod_Comm.Sub_GetIDandNomeEqui(mintCodEqui, mstrNomeEqui)
            ' The name is placed inside a bracketed identifier, so each closing bracket is doubled
            ' to keep it part of the name. For example, "A]B" becomes "A]]B", and the table
            ' reference becomes [A]]B_Config].
            mstrNomeEqui = Replace(mstrNomeEqui, "]", "]]")

            'CONFIG PONTO DECIMAL --------------------------------------------------------------
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'PDMA'" & " ;"
            ' The lookup returns a Single. Throughout this function, -1 is taken to mean that the
            ' row or value could not be read.
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' The stored number is used directly as the combo index, with implicit conversion
                ' from Single. A value beyond the item count raises an exception, which the outer
                ' Catch turns into a False result.
                cmbPontoDecimal.SelectedIndex = msngControleConfig
                ' fintPDecimal must be set before the alarm blocks below, because each one rounds
                ' its control value to this many decimal places.
                fintPDecimal = msngControleConfig
            Else
                ' A missing decimal point falls back to index 0 and clears the result flag.
                FunBlnUpdateControlsWMT305 = False
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If

            'COMBOBOX's --------------------------------------------------------- TIPO DE ALARME
            'ALARME 1
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'TPAL1'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            Dim bytCondAlarme0 As Byte
            If msngControleConfig <> -1 Then
                ' Only the two low bits select the alarm type, so the combo index is always 0 to
                ' 3. For example, a stored 6 (binary 110) gives 6 And 3 = 2.
                bytCondAlarme0 = CByte(CLng(msngControleConfig) And 3)
                fcmbCondAlarme(1).SelectedIndex = bytCondAlarme0
            Else
                FunBlnUpdateControlsWMT305 = False
                fcmbCondAlarme(1).SelectedIndex = 0
            End If

            'ALARME 2
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'TPAL2'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' Same two-bit mask as alarm 1, reusing bytCondAlarme0 as scratch.
                bytCondAlarme0 = CByte(CLng(msngControleConfig) And 3)
                fcmbCondAlarme(2).SelectedIndex = bytCondAlarme0
            Else
                FunBlnUpdateControlsWMT305 = False
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            'NUPDOWN's ---------------------------------------------------------- VALORES DE ALARME
            'VALORES DE HISTERESE
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'HAL1'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' Raw values above 32768 are treated as signed 16-bit numbers. For example, 65000
                ' becomes -(65536 - 65000) = -536, and 65535 becomes -1.
                If msngControleConfig > 32768 Then
                    ' The negative branch has no inner Try. A negative value below the control's
                    ' Minimum therefore raises an exception that reaches the outer Catch and ends
                    ' the load.
                    nUpDowHisterese1.Value = -1 * (65536 - msngControleConfig)
                Else
                    ' NumericUpDown.Value throws when the number is outside Minimum to Maximum.
                    ' This inner Try turns that case into a zero and a False result instead of
                    ' aborting the rest of the load.
                    Try
                        nUpDowHisterese1.Value = msngControleConfig
                    Catch ex As Exception
                        FunBlnUpdateControlsWMT305 = False
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
                ' The rounding uses the decimal count read at the start. For example, -536 with
                ' fintPDecimal = 1 stays -536, while a fractional value is cut to one decimal
                ' place.
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWMT305 = False
                nUpDowHisterese1.Value = 0
            End If

            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'HAL2'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' Same signed 16-bit decoding and range guard as HAL1, applied to the second
                ' hysteresis.
                If msngControleConfig > 32768 Then
                    nUpDowHisterese2.Value = -1 * (65536 - msngControleConfig)
                Else
                    Try
                        nUpDowHisterese2.Value = msngControleConfig
                    Catch ex As Exception
                        FunBlnUpdateControlsWMT305 = False
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
                nUpDowHisterese2.Value = Math.Round(nUpDowHisterese2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWMT305 = False
                nUpDowHisterese2.Value = 0
            End If

            ' The four T*AL* blocks repeat the pattern of the hysteresis blocks: signed decoding,
            ' range guard, then rounding to fintPDecimal. In their catch and missing-value
            ' branches, the zero is written before the flag is cleared.
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'T1AL1'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                If msngControleConfig > 32768 Then
                    nUDAl1T1.Value = -1 * (65536 - msngControleConfig)
                Else
                    Try
                        nUDAl1T1.Value = msngControleConfig
                    Catch ex As Exception
                        nUDAl1T1.Value = 0
                        FunBlnUpdateControlsWMT305 = False
                    End Try
                End If
                nUDAl1T1.Value = Math.Round(nUDAl1T1.Value, fintPDecimal)
            Else
                nUDAl1T1.Value = 0
                FunBlnUpdateControlsWMT305 = False
            End If

            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'T2AL1'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                If msngControleConfig > 32768 Then
                    nUDAl1T2.Value = -1 * (65536 - msngControleConfig)
                Else
                    Try
                        nUDAl1T2.Value = msngControleConfig
                    Catch ex As Exception
                        nUDAl1T2.Value = 0
                        FunBlnUpdateControlsWMT305 = False
                    End Try
                End If
                nUDAl1T2.Value = Math.Round(nUDAl1T2.Value, fintPDecimal)
            Else
                nUDAl1T2.Value = 0
                FunBlnUpdateControlsWMT305 = False
            End If

            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'T1AL2'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                If msngControleConfig > 32768 Then
                    nUDAl2T1.Value = -1 * (65536 - msngControleConfig)
                Else
                    Try
                        nUDAl2T1.Value = msngControleConfig
                    Catch ex As Exception
                        nUDAl2T1.Value = 0
                        FunBlnUpdateControlsWMT305 = False
                    End Try
                End If
                nUDAl2T1.Value = Math.Round(nUDAl2T1.Value, fintPDecimal)
            Else
                nUDAl2T1.Value = 0
                FunBlnUpdateControlsWMT305 = False
            End If

            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'T2AL2'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                If msngControleConfig > 32768 Then
                    nUDAl2T2.Value = -1 * (65536 - msngControleConfig)
                Else
                    Try
                        nUDAl2T2.Value = msngControleConfig
                    Catch ex As Exception
                        nUDAl2T2.Value = 0
                        FunBlnUpdateControlsWMT305 = False
                    End Try
                End If
                nUDAl2T2.Value = Math.Round(nUDAl2T2.Value, fintPDecimal)
            Else
                nUDAl2T2.Value = 0
                FunBlnUpdateControlsWMT305 = False
            End If

            ' Scratch byte for the single-bit fields decoded from ALIN and CTRL_COMP below.
            Dim bytVariavelConfig As Byte

            'VALORES DE SETPOINT
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'SPAL1'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' The setpoints use the same signed decoding and range guard as the alarm values,
                ' but unlike them they are not rounded to fintPDecimal afterwards.
                If msngControleConfig > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - msngControleConfig)
                Else
                    Try
                        nUpDowSetPoint1.Value = msngControleConfig
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                        FunBlnUpdateControlsWMT305 = False
                    End Try
                End If
            Else
                nUpDowSetPoint1.Value = 0
                FunBlnUpdateControlsWMT305 = False
            End If

            'VALORES DE SETPOINT
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'SPAL2'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                If msngControleConfig > 32768 Then
                    nUpDowSetPoint2.Value = -1 * (65536 - msngControleConfig)
                Else
                    Try
                        nUpDowSetPoint2.Value = msngControleConfig
                    Catch ex As Exception
                        nUpDowSetPoint2.Value = 0
                        FunBlnUpdateControlsWMT305 = False
                    End Try
                End If
            Else
                nUpDowSetPoint2.Value = 0
                ' A missing SPAL2 clears the flag, and the load continues with the advanced
                ' settings, temperature unit, grids and safety value below.
                FunBlnUpdateControlsWMT305 = False
            End If

            '//////////////////////////////////////////////////////////////////////////////////////////
            '------------------------------- CONFIGURACOES AVANCADAS -----------------------------------
            '//////////////////////////////////////////////////////////////////////////////////////////

            'RADIO BUTTON PARA CURVA RF1 / RF2
            'CURVA RF1
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'ALIN'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                'O - CURVA RF1
                'I - CURVA RF2
                'BIT 1 PARA CURVA DO RF1 / RF2
                bytVariavelConfig = CByte(CLng(msngControleConfig) And 2)
                bytVariavelConfig = CByte(bytVariavelConfig / 2)
                If bytVariavelConfig = 0 Then
                    optCurvaRF1.Checked = True
                    ' The tab page is switched together with the option button so that the visible
                    ' parameter page matches the selected curve.
                    tabSelecionaCurvaRF.SelectTab(tabConfigRF1)
                Else
                    optCurvaRF2.Checked = True
                    tabSelecionaCurvaRF.SelectTab(tabConfigRF2)
                End If
            Else
                FunBlnUpdateControlsWMT305 = False
                ' When ALIN is missing, RF1 is checked but tabSelecionaCurvaRF is left on whatever
                ' page it already shows.
                optCurvaRF1.Checked = True
            End If

            'PARAMETROS DA CURVA DO RF1
            'BIT 2 PARA DEFINIR SE EH POR ATENUACAO OU DEFASAGEM 
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'ALIN'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' Bit 2 chooses attenuation (0) or phase shift (1) for RF1. With ALIN = 6, 6 And 4
                ' = 4, then 1, so phase shift is selected.
                bytVariavelConfig = CByte(CLng(msngControleConfig) And 4)
                bytVariavelConfig = CByte(bytVariavelConfig / 4)
                If bytVariavelConfig = 0 Then
                    optSinalAtenuacao_RF1.Checked = True
                    tabLinPrm_RF1.SelectTab(tabAtenuacao_RF1)
                Else
                    optSinalDefasagem_RF1.Checked = True
                    tabLinPrm_RF1.SelectTab(tabDefasagem_RF1)
                End If
            Else
                FunBlnUpdateControlsWMT305 = False
                ' When ALIN is missing, RF1 falls back to phase shift, which is the bit-set
                ' choice. That checked state later makes the function call
                ' Sub_AtualizaCoeficientes_DEF.
                optSinalDefasagem_RF1.Checked = True
            End If

            'PARAMETROS DA CURVA DO RF2
            'BIT 3 PARA DEFINIR SE EH POR ATENUACAO OU DEFASAGEM 
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'ALIN'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' Bit 3 chooses the mode for RF2. With ALIN = 6, 6 And 8 = 0, so attenuation is
                ' selected.
                bytVariavelConfig = CByte(CLng(msngControleConfig) And 8)
                bytVariavelConfig = CByte(bytVariavelConfig / 8)
                If bytVariavelConfig = 0 Then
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

            'ENTRADA DIGITAL
            'BIT 0
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'ALIN'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' Bit 0 is already 0 or 1, so no division is needed. With ALIN = 6, the digital
                ' input is unchecked, and with ALIN = 7 it is checked.
                bytVariavelConfig = CByte(CLng(msngControleConfig) And 1)
                bytVariavelConfig = bytVariavelConfig
                If bytVariavelConfig = 1 Then
                    optEntradaDigital.Checked = True
                Else
                    optEntradaDigital.Checked = False
                End If
            Else
                FunBlnUpdateControlsWMT305 = False
                ' On a missing ALIN the digital input option optEntradaDigital is cleared.
                optEntradaDigital.Checked = False
            End If

            ' Only equipment codes 36 and 37 load the two RF frequencies. For other codes,
            ' nUDFrequencia1 and nUDFrequencia2 keep their previous values.
            If mintCodEqui = 36 Or mintCodEqui = 37 Then
                'FREQUENCIA DO RF1
                mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'FRE1'" & " ;"
                msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
                ' The stored number goes straight into the control with no scaling or signed
                ' decoding. A value outside the control's range reaches the outer Catch.
                If msngControleConfig <> -1 Then
                    nUDFrequencia1.Value = msngControleConfig
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUDFrequencia1.Value = msngControleConfig
                End If

                'FREQUENCIA DO RF2
                mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'FRE2'" & " ;"
                msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
                If msngControleConfig <> -1 Then
                    nUDFrequencia2.Value = msngControleConfig
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUDFrequencia2.Value = msngControleConfig
                End If

            End If


            ' Codes 38, 39, 41 and 42 load separate phase-shift and attenuation frequencies for
            ' each RF, written unscaled to their four controls.
            If (mintCodEqui = 38) Or (mintCodEqui = 39) Or (mintCodEqui = 41) Or (mintCodEqui = 42) Then

                'FREQUENCIA DE DEFASAGEM DO RF1
                mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'FRE1_DEF'" & " ;"
                msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
                If msngControleConfig <> -1 Then
                    nUD_Def_RF1.Value = msngControleConfig
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUD_Def_RF1.Value = msngControleConfig
                End If
                'FREQUENCIA DE ATENUACAO DO RF1
                mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'FRE1_ATEN'" & " ;"
                msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
                If msngControleConfig <> -1 Then
                    nUD_Aten_RF1.Value = msngControleConfig
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUD_Aten_RF1.Value = msngControleConfig
                End If
                'FREQUENCIA DE DEFASAGEM DO RF2
                mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'FRE2_DEF'" & " ;"
                msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
                If msngControleConfig <> -1 Then
                    nUD_Def_RF2.Value = msngControleConfig
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUD_Def_RF2.Value = msngControleConfig
                End If
                'FREQUENCIA DE ATENUACAO DO RF2
                mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'FRE2_ATEN'" & " ;"
                msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
                If msngControleConfig <> -1 Then
                    nUD_Aten_RF2.Value = msngControleConfig
                Else
                    FunBlnUpdateControlsWMT305 = False
                    nUD_Aten_RF2.Value = msngControleConfig
                End If
            End If
            'COMPENSACAO DE TEMPERATURA ------------------------------------------------------
            'BIT 0 - HABILITADA / DESABILITADA
            'BIT 1 - COMPENSACAO MANUAL OU AUTO
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'CTRL_COMP'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            ' CTRL_COMP packs two flags. Bit 0 clear means compensation enabled, and bit 1 clear
            ' means automatic. For example, 2 gives enabled and manual, and 1 gives disabled and
            ' automatic.
            If msngControleConfig <> -1 Then
                '-----------------------------------------ATIVAR / DESATIVAR
                bytVariavelConfig = CByte(CLng(msngControleConfig) And 1)
                If bytVariavelConfig = 0 Then
                    optHabilitaCompTemp.Checked = True
                Else
                    optDesabilitaCompTemp.Checked = True
                End If
                '------------------------------COMPENSACAO MANUAL / AUTOMATICA
                bytVariavelConfig = CByte(CLng(msngControleConfig) And 2)
                If bytVariavelConfig = 0 Then
                    optCompTemp_Aut.Checked = True
                Else
                    optCompTemp_Manual.Checked = True
                End If

            Else
                FunBlnUpdateControlsWMT305 = False
                ' The fallback when the value is missing is disabled with manual compensation,
                ' which is the same state as a stored value with both bits set (3).
                optDesabilitaCompTemp.Checked = True
                optCompTemp_Manual.Checked = True
            End If

            'TEMPO ENTRE LIMPEZAS DE RETA
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'INT_LIMP'" & " ;"
            ' The INT_LIMP, INJE_TEMP and CONGEL_TEMP blocks copy the stored number unchanged into
            ' their numeric controls.
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                nUDIntevalo.Value = msngControleConfig
            Else
                FunBlnUpdateControlsWMT305 = False
                nUDIntevalo.Value = msngControleConfig
            End If

            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'INJE_TEMP'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                nUDInjecao.Value = msngControleConfig
            Else
                FunBlnUpdateControlsWMT305 = False
                nUDInjecao.Value = msngControleConfig
            End If

            'TEMPO ENTRE VERIFICACAO DA TEMPERATURA DO CONGELADOR
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'CONGEL_TEMP'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                nUDCongelar.Value = msngControleConfig
            Else
                FunBlnUpdateControlsWMT305 = False
                nUDCongelar.Value = msngControleConfig
            End If

            'QUANTIDADE DE ANTENAS DE REFRIGERACAO
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'IOFR'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            ' The IOFR count is used as stored. When it is missing, the control gets 1 rather than
            ' 0.
            If msngControleConfig <> -1 Then
                nUDAntenasAr.Value = msngControleConfig
            Else
                nUDAntenasAr.Value = 1
                FunBlnUpdateControlsWMT305 = False
            End If

            ' Codes 38, 39, 41 and 42, which keep the data-logger tab, load its packet count and interval.
            If mintCodEqui = 38 Or mintCodEqui = 39 Or mintCodEqui = 41 Or mintCodEqui = 42 Then
                'QUANTIDADE DE DADOS PARA O REGISTRO NO DATALOGGER
                mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'PLOG'" & " ;"
                msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
                ' When PLOG is missing, the packet count becomes 0. When ILOG is missing below,
                ' the interval falls back to 10.
                If msngControleConfig <> -1 Then
                    nUD_QtdePacotes.Value = msngControleConfig
                Else
                    nUD_QtdePacotes.Value = 0
                    FunBlnUpdateControlsWMT305 = False
                End If
                'TEMPO DE INTERVALO DE DATA LOG
                mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'ILOG'" & " ;"
                msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
                If msngControleConfig <> -1 Then
                    nUDDataLoggerIntervalo.Value = msngControleConfig
                Else
                    nUDDataLoggerIntervalo.Value = 10
                    FunBlnUpdateControlsWMT305 = False
                End If
            End If

            'SELECAO DO TIPO DE TEMPERATURA
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'UTEMP'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' UTEMP maps 0 to Celsius and 1 to Fahrenheit. Any other found value selects
                ' Kelvin. A missing UTEMP leaves all three options as they were.
                If msngControleConfig = 0 Then
                    optTempC.Checked = True
                ElseIf msngControleConfig = 1 Then
                    optTempF.Checked = True
                Else
                    optTempK.Checked = True
                End If
            Else
                FunBlnUpdateControlsWMT305 = False
            End If

            ' The grids are filled only after all option buttons are set, so the coefficient
            ' routines below see the final attenuation/phase-shift choice for each RF.
            Call Sub_PopulateGridLin()
            Call Sub_PopulateGridLin_RF2()

            ' The RF1 choice comes from ALIN bit 2, or from the phase-shift fallback when ALIN was
            ' missing.
            If optSinalAtenuacao_RF1.Checked = True Then
                Call Sub_AtualizaCoeficientes_ATEN()
            Else
                Call Sub_AtualizaCoeficientes_DEF()
            End If

            ' Same selection for RF2, driven by ALIN bit 3.
            If optSinalAtenuacao_RF2.Checked = True Then
                Call Sub_AtualizaCoeficientes_ATEN_RF2()
            Else
                Call Sub_AtualizaCoeficientes_DEF_RF2()
            End If

            'LE TODOS OS PARAMETROS DE AD, KT
            Call SubUpdateCtrlRetrans()

            'LER TABELA TODOS OS PONTOS DO RF2
            Call SubUpdateCtrlRetrans_2()

            'VALOR DE SEGURANCA
            mstrSQL = "SELECT * FROM [" & mstrNomeEqui & "_Config] WHERE Mnemonico = " & "'VSEG'" & " ;"
            msngControleConfig = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", mstrSQL, "Mnemonico")
            If msngControleConfig <> -1 Then
                ' VSEG is stored in tenths. For example, a stored 25 shows as 2.5.
                nUD_ValorDeSeguranca.Value = (msngControleConfig / 10)
            Else
                nUD_ValorDeSeguranca.Value = 1
                FunBlnUpdateControlsWMT305 = False
            End If


        Catch eR As Exception
            ' Reached by any exception not handled by an inner Try, such as a database failure, an
            ' out-of-range combo index or a value beyond a control's limits. Every lookup after
            ' the failing step is skipped.
            FunBlnUpdateControlsWMT305 = False
            MsgBox("Erro ao abrir o arquivo de configuração. " & eR.Message, MsgBoxStyle.Critical)
        End Try
    End Function

End Class
