' Loads one device's saved configuration from the Trab.mdb database into this form's controls, and
' reads its totalizer counters for display. Both functions first call Sub_GetIDandNomeEqui for the
' equipment type code and name. The name picks the "<name>_Config" or "<name>_Modbus" table, and
' the type code (22 or 40) picks which setpoint layout applies. Each setting is fetched by its
' mnemonic through MDBFunSng_GetValueFromConfig, decoded from its 16-bit or 32-bit stored form,
' scaled or rounded by the decimal-point count, and written to a control. That count is kept in
' fintPDecimal when the ENGDP row is read and is reused by the later fields and by
' funblnUpdateTotMonitTOT, so ENGDP has to be loaded before any rounding or scaling step.
Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

#Region "Variáveis Privadas"

#End Region

#Region "Métodos Formulário - Procedimentos"

    ''' <summary>
    ''' Fills the configuration controls in a fixed order. The result starts as True, and most
    ''' missing or rejected fields reset that field to a default and clear the result, but loading
    ''' goes on; TYPIN and ENGDP only fall back to index 0 without clearing it. A missing SPAL2
    ''' (type 22), FMNIN, FMXIN, FLTIN or UNTMP row throws to the outer Catch, which skips every
    ''' remaining step, including the grid and retransmission updates.
    ''' </summary>
    Public Function FunBlnUpdateControlsWUI101() As Boolean

        Try

            FunBlnUpdateControlsWUI101 = True

            Dim strSQL As String = Nothing
            Dim sngValue As Single = 0
            Dim iTipoEqui As Integer = 0
            Dim sNomeEqui As String = ""
            ' The code relies on this call to set both values: the name forms the table name in
            ' every query below, and the type code decides the setpoint branches and the final
            ' totalizer refresh.
            Call Sub_GetIDandNomeEqui(iTipoEqui, sNomeEqui)

            'Tipo de Sensor
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'TYPIN' ;"
            ' Each lookup passes the query, the Trab.mdb path and the key column to
            ' MDBFunSng_GetValueFromConfig; every check below treats a result of -1 as no stored
            ' value.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                ' The stored number is used directly as the combo index, so 3 selects the fourth
                ' entry.
                Me.cmbTipoSensor.SelectedIndex = CInt(sngValue)
            Else
                Me.cmbTipoSensor.SelectedIndex = 0
            End If

            'Ponto Decimal
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                Me.cmbPontoDecimal.SelectedIndex = CInt(sngValue)
                ' Kept in fintPDecimal so that every later rounding and the totalizer scaling use
                ' the same number of decimal places; a missing row means 0 decimals.
                fintPDecimal = CInt(sngValue)
            Else
                Me.cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If


            'Off Set
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'OFSIN' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                ' The stored value is treated as an unsigned 16-bit word, and anything above 32768
                ' is read as a two's-complement negative: 65526 becomes -(65536 - 65526) = -10.
                ' The same decode is repeated for each signed field below.
                If sngValue > 32768 Then
                    Me.nUpDowOffSet.Value = CDec(-1 * (65536 - sngValue))
                Else
                    ' NumericUpDown rejects a value outside its Minimum/Maximum with an exception.
                    ' This Try turns that into 0 and a False result instead of ending the whole
                    ' load, whereas an out-of-range value from the negative branch above goes to
                    ' the outer Catch.
                    Try
                        Me.nUpDowOffSet.Value = CDec(sngValue)
                    Catch Exp As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                Me.nUpDowOffSet.Value = 0
                FunBlnUpdateControlsWUI101 = False
            End If

            'Indicação Max
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'ENGHI' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowIndMax.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowIndMax.Value = CDec(sngValue)
                    Catch Exp As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowIndMax.Value = 0
                    End Try
                End If
                ' Rounds to the decimal count read from ENGDP, so 123.456 with fintPDecimal = 2 is
                ' shown as 123.46.
                Me.nUpDowIndMax.Value = Math.Round(Me.nUpDowIndMax.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowIndMax.Value = 1000
            End If
            'Indicação Min
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'ENGLO' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowIndMin.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowIndMin.Value = CDec(sngValue)
                    Catch Exp As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowIndMin.Value = 0
                    End Try
                End If
                Me.nUpDowIndMin.Value = Math.Round(Me.nUpDowIndMin.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowIndMin.Value = 0
            End If

            ''Tipo Burn Out
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'BRSEL' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                Me.cmbTipoBurnOut.SelectedIndex = CInt(sngValue)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.cmbTipoBurnOut.SelectedIndex = 0
            End If

            'BurnOut LOW
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'BRUNDER' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowBOLow.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowBOLow.Value = CDec(sngValue)
                    Catch Exp As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowBOLow.Value = 0
                    End Try
                End If
                Me.nUpDowBOLow.Value = Math.Round(Me.nUpDowBOLow.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowBOLow.Value = 1000
            End If

            'BurnOut High
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'BRUPPER' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowBOHigh.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowBOHigh.Value = CDec(sngValue)
                    Catch Exp As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowBOHigh.Value = 0
                    End Try
                End If
                Me.nUpDowBOHigh.Value = Math.Round(Me.nUpDowBOHigh.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowBOHigh.Value = 0
            End If

            'Função Rele/Alarme 1
            Dim tpal1e2 As Integer = 0
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'TPAL1' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                ' TPAL1 packs two fields into one byte: bits 4-7 give the relay flag and bits 0-3
                ' give the alarm condition index. For 0x13 (19), 19 And &HF0 = 16 and 16 \ 16 = 1,
                ' which checks configRele1, while 19 And &HF = 3 selects condition index 3.
                tpal1e2 = CInt(CLng(sngValue) And &HF0)
                tpal1e2 = tpal1e2 \ 16

                ' sngValue is reused for the low nibble only after the high nibble has already
                ' been taken from it.
                sngValue = CLng(sngValue) And &HF
                Me.fcmbCondAlarme(1).SelectedIndex = CInt(sngValue)

                ' Only a high-nibble value of exactly 1 checks the box; any other value, such as
                ' 2, leaves it unchecked.
                If tpal1e2 = 1 Then
                    Me.configRele1.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    Me.configRele1.CheckState = System.Windows.Forms.CheckState.Unchecked

                End If
            Else
                FunBlnUpdateControlsWUI101 = False
                ' On a missing row only the combo is reset; configRele1 keeps whatever state it
                ' already had.
                Me.fcmbCondAlarme(1).SelectedIndex = 0
            End If

            ' Função Rele/Alarme 2

            Dim tpal2e2 As Integer = 0
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'TPAL2' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then

                ' Same nibble split as TPAL1, applied to the second alarm and to configRele2.
                tpal2e2 = CInt(CLng(sngValue) And &HF0)
                tpal2e2 = tpal2e2 \ 16

                sngValue = CLng(sngValue) And &HF
                Me.fcmbCondAlarme(2).SelectedIndex = CInt(sngValue)

                If tpal2e2 = 1 Then
                    Me.configRele2.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    Me.configRele2.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            Else

                FunBlnUpdateControlsWUI101 = False
                Me.fcmbCondAlarme(2).SelectedIndex = 0
            End If


            ''Histerese Rele/Alarme 1-
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'HTAL1' ;"
            ' The hysteresis, delay and type-22 setpoint fields below all follow the same
            ' sequence: the -1 check, the signed 16-bit decode, the guarded assignment, then
            ' rounding to fintPDecimal.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowHisterese1.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowHisterese1.Value = CDec(sngValue)
                    Catch Exp As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowHisterese1.Value = 0
                    End Try
                End If
                Me.nUpDowHisterese1.Value = Math.Round(Me.nUpDowHisterese1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowHisterese1.Value = 0
            End If

            ''Histerese Rele/Alarme 2
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'HTAL2' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowHisterese2.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowHisterese2.Value = CDec(sngValue)
                    Catch Exp As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowHisterese2.Value = 0
                    End Try
                End If
                Me.nUpDowHisterese2.Value = Math.Round(Me.nUpDowHisterese2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowHisterese2.Value = 0
            End If

            'Atraso LIGA rele/alarme 1
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'T1AL1' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowA1TEspera1.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowA1TEspera1.Value = CDec(sngValue)
                    Catch Exp As Exception
                        Me.nUpDowA1TEspera1.Value = 0
                        FunBlnUpdateControlsWUI101 = False
                    End Try
                End If
                Me.nUpDowA1TEspera1.Value = Math.Round(Me.nUpDowA1TEspera1.Value, fintPDecimal)
            Else
                Me.nUpDowA1TEspera1.Value = 0
                FunBlnUpdateControlsWUI101 = False
            End If


            '1-Atraso DESLIGA rele/alarme 1
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'T2AL1' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowA1TEspera2.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowA1TEspera2.Value = CDec(sngValue)
                    Catch Exp As Exception
                        Me.nUpDowA1TEspera2.Value = 0
                        FunBlnUpdateControlsWUI101 = False
                    End Try
                End If
                Me.nUpDowA1TEspera2.Value = Math.Round(Me.nUpDowA1TEspera2.Value, fintPDecimal)
            Else
                Me.nUpDowA1TEspera2.Value = 0
                FunBlnUpdateControlsWUI101 = False
            End If


            'Atraso LIGA rele/alarme 2
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'T1AL2' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowA2TEspera1.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowA2TEspera1.Value = CDec(sngValue)
                    Catch Exp As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowA2TEspera1.Value = 0
                    End Try
                End If
                Me.nUpDowA2TEspera1.Value = Math.Round(Me.nUpDowA2TEspera1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowA2TEspera1.Value = 0
            End If

            'Atraso DESLIGA rele/alarme 2
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'T2AL2' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    Me.nUpDowA2TEspera2.Value = CDec(-1 * (65536 - sngValue))
                Else
                    Try
                        Me.nUpDowA2TEspera2.Value = CDec(sngValue)
                    Catch Exp As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowA2TEspera2.Value = 0
                    End Try
                End If
                Me.nUpDowA2TEspera2.Value = Math.Round(Me.nUpDowA2TEspera2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowA2TEspera2.Value = 0
            End If



            'Totalizador Alarme 1
            If iTipoEqui = 22 Then ''wui101
                'Totalizador Alarme 1
                strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'SPAL1' ;"
                ' For type 22 the first setpoint is a single signed 16-bit row, handled like the
                ' fields above.
                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                If sngValue <> -1 Then
                    If sngValue > 32768 Then
                        Me.nUpDowSetPoint1.Value = CDec(-1 * (65536 - sngValue))
                    Else
                        Try
                            Me.nUpDowSetPoint1.Value = CDec(sngValue)
                        Catch Exp As Exception
                            Me.nUpDowSetPoint1.Value = 0
                            FunBlnUpdateControlsWUI101 = False
                        End Try
                    End If
                    Me.nUpDowSetPoint1.Value = Math.Round(Me.nUpDowSetPoint1.Value, fintPDecimal)
                Else
                    Me.nUpDowSetPoint1.Value = 0
                    FunBlnUpdateControlsWUI101 = False
                End If
            ElseIf iTipoEqui = 40 Then ''wui10t


                ' For type 40 the setpoint is a 32-bit value split over two 16-bit rows: SPAL1L
                ' holds the low word and SPAL1H the high word.
                Dim intValueL As Integer
                Dim intValueH As Integer

                'tot localizador LSB
                strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'SPAL1L' ;"
                intValueL = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))

                ' Maps a negative word back to its unsigned form, so -2 becomes 65536 - 2 = 65534
                ' and both words lie in 0..65535 before being split into bytes.
                If intValueL < 0 Then intValueL = 65536 - intValueL * -1

                'tot localizador MSB
                strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'SPAL1H' ;"
                intValueH = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))

                If intValueH < 0 Then intValueH = 65536 - intValueH * -1

                Try
                    ' Bytes go in little-endian order, low word first. A low word of 0x1234 (4660)
                    ' and a high word of 1 give {0x34, 0x12, 0x01, 0x00}, which as a 32-bit
                    ' little-endian integer is 0x00011234 = 70196. A word above 65535 makes \ 256
                    ' exceed 255, so the Byte conversion overflows and the Catch stores 0 and
                    ' clears the result.
                    Dim argbytBuffer() As Byte = {intValueL Mod 256, intValueL \ 256, intValueH Mod 256, intValueH \ 256}
                    ' The code relies on this call to write the combined integer into sngValue. A
                    ' Single holds integers exactly only up to 16,777,216, so larger counts can
                    ' lose their lowest digits.
                    FunBln_Convert_4BytesToInt32(argbytBuffer, sngValue)
                Catch Exp As Exception
                    sngValue = 0
                    FunBlnUpdateControlsWUI101 = False
                End Try

                ' The raw count is an integer with the decimal point implied by fintPDecimal, so
                ' 70196 with fintPDecimal = 2 becomes 701.96. A count of 0 or more than 3 decimals
                ' leaves the value unscaled.
                If fintPDecimal = 1 Then
                    sngValue = sngValue / 10
                ElseIf fintPDecimal = 2 Then
                    sngValue = sngValue / 100
                ElseIf fintPDecimal = 3 Then
                    sngValue = sngValue / 1000
                Else
                    sngValue = sngValue
                End If
                ' The text box gets the scaled value unrounded. The NumericUpDown below gets it
                ' rounded to fintPDecimal, and because that assignment sits outside any inner Try,
                ' an out-of-range value goes to the outer Catch.
                Me.txtTotSP_Al1.Text = sngValue
                Me.nUpDowSetPoint1.Value = Math.Round(sngValue, fintPDecimal)
            End If


            'Totalizador Alarme 2
            If iTipoEqui = 22 Then ''wui101
                strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'SPAL2' ;"
                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                If sngValue <> -1 Then
                    If sngValue > 32768 Then
                        Me.nUpDowSetPoint2.Value = CDec(-1 * (65536 - sngValue))
                    Else
                        Try
                            Me.nUpDowSetPoint2.Value = CDec(sngValue)
                        Catch Exp As Exception
                            Me.nUpDowSetPoint2.Value = 0
                            FunBlnUpdateControlsWUI101 = False
                        End Try
                    End If
                    Me.nUpDowSetPoint2.Value = Math.Round(Me.nUpDowSetPoint2.Value, fintPDecimal)
                Else
                    Me.nUpDowSetPoint2.Value = 0
                    ' Unlike SPAL1, a missing SPAL2 row throws, so the outer Catch returns False
                    ' and nothing after this point is loaded.
                    Throw New Exception("An exception has occurred.")
                End If
            ElseIf iTipoEqui = 40 Then ''wui10t
                Dim intValueL As Integer
                Dim intValueH As Integer

                ' Same two-word little-endian decode as SPAL1L/SPAL1H, feeding txtTotSP_Al2 and
                ' nUpDowSetPoint2.
                strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'SPAL2L' ;"
                intValueL = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))
                If intValueL < 0 Then intValueL = 65536 - intValueL * -1

                'tot localizador MSB
                strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'SPAL2H' ;"
                intValueH = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))
                If intValueH < 0 Then intValueH = 65536 - intValueH * -1

                Try
                    Dim argbytBuffer() As Byte = {intValueL Mod 256, intValueL \ 256, intValueH Mod 256, intValueH \ 256}
                    FunBln_Convert_4BytesToInt32(argbytBuffer, sngValue)
                Catch Exp As Exception
                    sngValue = 0
                    FunBlnUpdateControlsWUI101 = False
                End Try

                If fintPDecimal = 1 Then
                    sngValue = sngValue / 10
                ElseIf fintPDecimal = 2 Then
                    sngValue = sngValue / 100
                ElseIf fintPDecimal = 3 Then
                    sngValue = sngValue / 1000
                Else
                    sngValue = sngValue
                End If
                Me.txtTotSP_Al2.Text = sngValue
                Me.nUpDowSetPoint2.Value = Math.Round(sngValue, fintPDecimal)
            End If

            ''Entrada Mínima de Freq.
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'FMNIN' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                ' No negative decode or rounding is applied here: the stored value is assigned as
                ' it is, and a value outside the control's range goes straight to the outer Catch.
                Me.nUDEntradaFreqMin.Value = CDec(sngValue)
            Else
                Me.nUDEntradaFreqMin.Value = 0
                Throw New Exception("An exception has occurred.")
            End If

            ''Entrada Máxima de Freq.
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'FMXIN' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                Me.nUDEntradaFreqMax.Value = CDec(sngValue)
            Else
                Me.nUDEntradaFreqMax.Value = 0
                Throw New Exception("An exception has occurred.")
            End If
            ' The maximum-frequency group is editable only when sensor index 16 is selected. This
            ' check runs after TYPIN was loaded, so it reflects the stored sensor type.
            If Me.cmbTipoSensor.SelectedIndex = 16 Then
                Me.gbFreqMax.Enabled = True
            Else
                Me.gbFreqMax.Enabled = False
            End If
            'Filtro de Entrada
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'FLTIN' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                Me.nUDFiltroEntrada.Value = CDec(sngValue)
            Else
                Me.nUDFiltroEntrada.Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            ''Unidade de  Temperatura
            strSQL = "SELECT * FROM [" & sNomeEqui & "_Config] WHERE Mnemonico = 'UNTMP' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                ' A stored 0 selects optTempC; any other stored value selects optTempF.
                If sngValue = 0 Then
                    Me.optTempC.Checked = True
                Else
                    Me.optTempF.Checked = True
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If

            ' Reached only when every field above loaded without a throw. It takes the indication
            ' limits after they were rounded, so the values passed match what the controls show.
            Sub_PopulateGridLin(CSng(Me.nUpDowIndMax.Value), CSng(Me.nUpDowIndMin.Value))
            SubUpdateCtrlRetrans()

            ' The totalizer controls are refreshed only for type 40, the layout whose setpoints
            ' are two-word values.
            If iTipoEqui = 40 Then ''wui10t
                Sub_UPDTotControlsWUI101T()
            End If

        Catch ex As Exception
            ' Any exception ends the load here. Controls set so far keep their new values, later
            ' ones keep their previous values, and the function returns False.
            Debug.Print("Erro: " & ex.Message)
            FunBlnUpdateControlsWUI101 = False
        End Try
    End Function


    ''' <summary>
    ''' Reads the accumulated and partial totalizer counters from the "&lt;name&gt;_Modbus" table,
    ''' each stored as a low/high pair of 16-bit words. It rebuilds each 32-bit count, scales it by
    ''' fintPDecimal and shows it in a text box. fintPDecimal is not read here, so it holds whatever
    ''' value was last set, for example by FunBlnUpdateControlsWUI101. Exceptions raised outside the
    ''' two inner Try blocks reach the caller.
    ''' </summary>
    Public Function funblnUpdateTotMonitTOT() As Boolean

        Dim sSQL As String = ""
        Dim dblValue As Double
        Dim iTipoEqui As Integer = 0
        Dim sNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(iTipoEqui, sNomeEqui)

        ' The result starts as True and either decode failing clears it; the other counter is
        ' still displayed.
        funblnUpdateTotMonitTOT = True

        sSQL = "SELECT * FROM [" & sNomeEqui & "_Modbus] WHERE Mnemonico = 'ACUML' ;"
        Dim intValueL As Integer = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSQL, "Mnemonico"))
        ' Negative words are mapped back to 0..65535 in the same way as in the setpoint decode, so
        ' -100 becomes 65436.
        If intValueL < 0 Then intValueL = 65536 - intValueL * -1
        sSQL = "SELECT * FROM [" & sNomeEqui & "_Modbus] WHERE Mnemonico = 'ACUMH' ;"
        Dim intValueH As Integer = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSQL, "Mnemonico"))
        If intValueH < 0 Then intValueH = 65536 - intValueH * -1

        Try
            ' Same little-endian layout, with the ACUML bytes first and then the ACUMH bytes; a
            ' word outside 0..65535 overflows the Byte conversion and the counter shows 0.
            Dim argbytBuffer() As Byte = {intValueL Mod 256, intValueL \ 256, intValueH Mod 256, intValueH \ 256}
            ' A Double can hold any 32-bit integer exactly, so no digits are lost here the way
            ' they can be with the Single used for the setpoints.
            FunBln_Convert_4BytesToInt32(argbytBuffer, dblValue)
        Catch Exp As Exception
            dblValue = 0
            funblnUpdateTotMonitTOT = False
        End Try

        ' Same implied-decimal scaling as the setpoints: 123456 with fintPDecimal = 3 is shown as
        ' 123.456.
        If fintPDecimal = 1 Then
            dblValue = dblValue / 10
        ElseIf fintPDecimal = 2 Then
            dblValue = dblValue / 100
        ElseIf fintPDecimal = 3 Then
            dblValue = dblValue / 1000
        Else
            dblValue = dblValue
        End If

        Me.txtMonit_Tot_Acum.Text = dblValue

        ' The partial counter reuses intValueL, intValueH and dblValue. Both words are read again
        ' before use, and the Catch resets dblValue, so a failed decode here never shows the
        ' accumulated value.
        sSQL = "SELECT * FROM [" & sNomeEqui & "_Modbus] WHERE Mnemonico = 'PARCL' ;"
        intValueL = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSQL, "Mnemonico"))
        If intValueL < 0 Then intValueL = 65536 - intValueL * -1
        sSQL = "SELECT * FROM [" & sNomeEqui & "_Modbus] WHERE Mnemonico = 'PARCH' ;"
        intValueH = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSQL, "Mnemonico"))
        If intValueH < 0 Then intValueH = 65536 - intValueH * -1

        Try
            Dim argbytBuffer() As Byte = {intValueL Mod 256, intValueL \ 256, intValueH Mod 256, intValueH \ 256}
            FunBln_Convert_4BytesToInt32(argbytBuffer, dblValue)
        Catch Exp As Exception
            dblValue = 0
            funblnUpdateTotMonitTOT = False
        End Try

        If fintPDecimal = 1 Then
            dblValue = dblValue / 10
        ElseIf fintPDecimal = 2 Then
            dblValue = dblValue / 100
        ElseIf fintPDecimal = 3 Then
            dblValue = dblValue / 1000
        Else
            dblValue = dblValue
        End If

        Me.txtMonit_Tot_Parcial.Text = dblValue

    End Function

#End Region

End Class
