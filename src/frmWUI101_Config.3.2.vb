' Loads one device's saved settings from the Trab.mdb working database into the controls of this
' configuration form, and shows its two totalizer readings. Both functions first call
' Sub_GetIDandNomeEqui for the equipment ID and name. The name picks the table, either
' "<name>_Config" or "<name>_Modbus". Each setting is then read by its mnemonic with
' MDBFunSng_GetValueFromConfig, and -1 means the value was not found. The decimal-point count read
' from ENGDP is stored in the form field fintPDecimal, which later rounding and the scaling of
' 32-bit values in both functions depend on. Each function returns True only when every value
' loaded without a fallback or an error.
Imports Garravel.Mod_DataBase
Imports Garravel.Mod_General
Imports Garravel.Mod_Comm

Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the input, burn-out, relay, alarm-delay, setpoint, frequency, filter and unit
    ''' controls, then refreshes the linearization grid and the retransmission controls. For
    ''' equipment 40 it also refreshes the totalizer controls. The result starts True. Each missing
    ''' value puts in a fallback and sets it False but carries on. A Throw, or a control rejecting a
    ''' value outside a Try, jumps to the final Catch and skips every later step.
    ''' </summary>
    Public Function FunBlnUpdateControlsWUI101() As Boolean

        Dim vQuery As String
        ' vReg is Single, so each assignment of it to a SelectedIndex is an implicit conversion to
        ' Integer.
        Dim vReg As Single
        Dim vIDEquip As Integer, vNomeEquip As String 'Tipo e Nome do Equipamento (para definir a Tabela a ler dados)
        ' These hold the low and high 16-bit words of a 32-bit value, adjusted to the unsigned
        ' range 0..65535 before being split into bytes.
        Dim fIntAuxTotLow As Integer
        Dim fIntAuxTotHigh As Integer

        Try
            FunBlnUpdateControlsWUI101 = True
            '__________________________________________
            'ler dados da AIN

            vQuery = Nothing
            vReg = 0.0F
            vIDEquip = 0
            vNomeEquip = ""
            ' Both arguments come back filled. The name builds every table name below, and the ID
            ' (22 or 40) chooses how setpoints are read and whether the totalizer controls are
            ' refreshed.
            Call Sub_GetIDandNomeEqui(vIDEquip, vNomeEquip)

            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'TYPIN' ;"
            ' The mnemonic selects the row and "Mnemonico" is passed as the field argument; -1 is
            ' the not-found marker. A stored index past the last combo item makes SelectedIndex
            ' throw, and the outer Catch ends the load.
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")

            If vReg <> -1 Then
                Me.cmbTipoSensor.SelectedIndex = vReg
            Else
                ' A missing sensor type selects the first entry and, unlike most other fallbacks,
                ' leaves the result True.
                Me.cmbTipoSensor.SelectedIndex = 0
            End If


            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                Me.cmbPontoDecimal.SelectedIndex = vReg
                ' fintPDecimal has to be set before any Math.Round below, because it is the number
                ' of digits they keep. The fallback of 0 rounds everything to whole numbers.
                fintPDecimal = vReg
            Else
                Me.cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If

            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'OFSIN' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                ' Values above 32768 are read as 16-bit two's complement, so 65036 becomes -(65536
                ' - 65036) = -500. 32768 itself stays positive and takes the Try branch.
                If vReg > 32768 Then
                    Me.nUpDowOffSet.Value = -1 * (65536 - vReg)
                Else
                    Try
                        ' The Try catches a value outside the control's Minimum..Maximum and
                        ' substitutes 0. A converted negative value has no such guard, so an
                        ' out-of-range one goes to the outer Catch.
                        Me.nUpDowOffSet.Value = vReg
                    Catch ex As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowOffSet.Value = 0
                    End Try
                End If

            Else
                Me.nUpDowOffSet.Value = 0
                FunBlnUpdateControlsWUI101 = False
            End If

            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'ENGHI' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowIndMax.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowIndMax.Value = vReg
                    Catch ex As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowIndMax.Value = 0
                    End Try
                End If
                ' Rounds to fintPDecimal digits with Decimal banker's rounding. With 2 digits,
                ' 12.346 gives 12.35 and 12.345 gives 12.34.
                Me.nUpDowIndMax.Value = Math.Round(Me.nUpDowIndMax.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                ' Indicated max falls back to 1000 and indicated min to 0, so if both are missing
                ' the grid built at the end gets a 0..1000 span.
                Me.nUpDowIndMax.Value = 1000
            End If

            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'ENGLO' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowIndMin.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowIndMin.Value = vReg
                    Catch ex As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowIndMin.Value = 0
                    End Try
                End If
                Me.nUpDowIndMin.Value = Math.Round(Me.nUpDowIndMin.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowIndMin.Value = 0
            End If

            'Burn Out
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'BRSEL' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                ' The stored burn-out selection is used directly as the combo index.
                Me.cmbTipoBurnOut.SelectedIndex = vReg
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.cmbTipoBurnOut.SelectedIndex = 0
            End If

            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'BRUNDER' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowBOLow.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowBOLow.Value = vReg
                    Catch ex As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowBOLow.Value = 0
                    End Try
                End If
                Me.nUpDowBOLow.Value = Math.Round(Me.nUpDowBOLow.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                ' Burn-out low falls back to 1000 and burn-out high to 0.
                Me.nUpDowBOLow.Value = 1000
            End If

            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'BRUPPER' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowBOHigh.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowBOHigh.Value = vReg
                    Catch ex As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowBOHigh.Value = 0
                    End Try
                End If
                Me.nUpDowBOHigh.Value = Math.Round(Me.nUpDowBOHigh.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowBOHigh.Value = 0
            End If

            '-----------------------------------------------------------------------------
            'Relé

            'Relé1
            'TPAL1: 
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'TPAL1' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                Dim fintMSB As Integer
                fintMSB = CInt(CLng(vReg) And &HF0) / 16
                vReg = CLng(vReg) And &HF

                ' The lower nibble, 0..15, selects the alarm condition for relay 1 in the
                ' fcmbCondAlarme collection, which is indexed from 1 here.
                Me.fcmbCondAlarme(1).SelectedIndex = vReg
                ' Only an upper nibble of exactly 1 checks the box; any other value clears it.
                ' CheckState 1 is Checked and 0 is Unchecked.
                If fintMSB = 1 Then
                    Me.configRele1.CheckState = 1
                Else
                    Me.configRele1.CheckState = 0
                End If
            Else
                FunBlnUpdateControlsWUI101 = False
                ' When TPAL1 is missing, condition 0 is selected but configRele1 keeps whatever
                ' state it already had.
                Me.fcmbCondAlarme(1).SelectedIndex = 0
            End If
            'Relé2
            'TPAL2: 
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'TPAL2' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then

                Dim fintMSB As Integer
                ' Same nibble split as relay 1, applied to relay 2's condition combo and check
                ' box.
                fintMSB = CInt(CLng(vReg) And &HF0) / 16
                vReg = CLng(vReg) And &HF
                Me.fcmbCondAlarme(2).SelectedIndex = vReg
                If fintMSB = 1 Then
                    Me.configRele2.CheckState = 1
                Else
                    Me.configRele2.CheckState = 0
                End If
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.fcmbCondAlarme(2).SelectedIndex = 0
            End If
            'Histerese1
            'HTAL1: 
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'HTAL1' ;"
            ' Hysteresis for alarm 1 follows the signed 16-bit pattern, with 0 as fallback and
            ' rounding to fintPDecimal.
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowHisterese1.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowHisterese1.Value = vReg
                    Catch ex As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowHisterese1.Value = 0
                    End Try
                End If
                Me.nUpDowHisterese1.Value = Math.Round(Me.nUpDowHisterese1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowHisterese1.Value = 0
            End If

            'Histerese2

            'HTAL2: 
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'HTAL2' ;"
            ' Hysteresis for alarm 2, same handling as alarm 1.
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowHisterese2.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowHisterese2.Value = vReg
                    Catch ex As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowHisterese2.Value = 0
                    End Try

                End If
                Me.nUpDowHisterese2.Value = Math.Round(Me.nUpDowHisterese2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowHisterese2.Value = 0
            End If
            '-----------------------------------------------------------------------------
            ' A1TEspera - Temporização Alarme

            'T1AL1: 
            'Me.nUpDowA1TEspera1
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'T1AL1' ;"
            ' Alarm 1's first and second delays (T1AL1, T2AL1) use the same signed-register
            ' pattern. They are rounded to fintPDecimal like the measured values.
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowA1TEspera1.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowA1TEspera1.Value = vReg
                    Catch ex As Exception
                        Me.nUpDowA1TEspera1.Value = 0
                        FunBlnUpdateControlsWUI101 = False
                    End Try
                End If
                Me.nUpDowA1TEspera1.Value = Math.Round(Me.nUpDowA1TEspera1.Value, fintPDecimal)
            Else
                Me.nUpDowA1TEspera1.Value = 0
                FunBlnUpdateControlsWUI101 = False
            End If
            'Tempo de espera do alarme t2
            'T2AL1: 
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'T2AL1' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowA1TEspera2.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowA1TEspera2.Value = vReg
                    Catch ex As Exception
                        Me.nUpDowA1TEspera2.Value = 0
                        FunBlnUpdateControlsWUI101 = False
                    End Try
                End If
                Me.nUpDowA1TEspera2.Value = Math.Round(Me.nUpDowA1TEspera2.Value, fintPDecimal)
            Else
                Me.nUpDowA1TEspera2.Value = 0
                FunBlnUpdateControlsWUI101 = False
            End If
            'Tempo de espera do alarme ativação/desativação
            '-----------------------------------------------------------------------------
            ' A2TEspera - Temporização Alarme

            'T1AL2: 
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'T1AL2' ;"
            ' Alarm 2's delays mirror alarm 1's, with 0 as fallback.
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowA2TEspera1.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowA2TEspera1.Value = vReg
                    Catch ex As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowA2TEspera1.Value = 0
                    End Try
                End If
                Me.nUpDowA2TEspera1.Value = Math.Round(Me.nUpDowA2TEspera1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowA2TEspera1.Value = 0
            End If
            'Tempo de espera do alarme 2 t2
            'T2AL2: 
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'T2AL2' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                If vReg > 32768 Then
                    Me.nUpDowA2TEspera2.Value = -1 * (65536 - vReg)
                Else
                    Try
                        Me.nUpDowA2TEspera2.Value = vReg
                    Catch ex As Exception
                        FunBlnUpdateControlsWUI101 = False
                        Me.nUpDowA2TEspera2.Value = 0
                    End Try
                End If
                Me.nUpDowA2TEspera2.Value = Math.Round(Me.nUpDowA2TEspera2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsWUI101 = False
                Me.nUpDowA2TEspera2.Value = 0
            End If

            '--------------------------------------------------------------------------
            If vIDEquip = 22 Then
                'Set point1
                'SPAL1: 
                'Me.nUpDowSetPoint1
                vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'SPAL1' ;"
                ' Equipment 22 stores setpoint 1 as one 16-bit register, handled like the other
                ' signed values.
                vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
                If vReg <> -1 Then
                    If vReg > 32768 Then
                        Me.nUpDowSetPoint1.Value = -1 * (65536 - vReg)
                    Else
                        Try
                            Me.nUpDowSetPoint1.Value = vReg
                        Catch ex As Exception
                            Me.nUpDowSetPoint1.Value = 0
                            FunBlnUpdateControlsWUI101 = False
                        End Try
                    End If
                    Me.nUpDowSetPoint1.Value = Math.Round(Me.nUpDowSetPoint1.Value, fintPDecimal)
                Else
                    Me.nUpDowSetPoint1.Value = 0
                    FunBlnUpdateControlsWUI101 = False
                End If
            ElseIf vIDEquip = 40 Then
                'Me.nUpDowSetPoint1
                vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'SPAL1L' ;"
                ' Equipment 40 stores setpoint 1 as two 16-bit words. The Single result is
                ' implicitly converted to Integer, and a negative word is shifted into the
                ' unsigned range, so -2 becomes 65534.
                fIntAuxTotLow = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
                If fIntAuxTotLow < 0 Then fIntAuxTotLow = 65536 - ((-1) * (fIntAuxTotLow))

                vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'SPAL1H' ;"
                fIntAuxTotHigh = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
                If fIntAuxTotHigh < 0 Then fIntAuxTotHigh = 65536 - ((-1) * (fIntAuxTotHigh))

                Try
                    ' Bytes are laid out low word first, low byte first in each word. For low 1000
                    ' and high 1, the array is {232, 3, 1, 0}. The combined value comes back
                    ' through vReg.
                    Call FunBln_Convert_4BytesToInt32(New Byte() {fIntAuxTotLow Mod 256, fIntAuxTotLow \ 256, fIntAuxTotHigh Mod 256, fIntAuxTotHigh \ (256)}, vReg)
                Catch ex As Exception
                    vReg = 0
                    ' A word above 65535 makes a byte conversion overflow. The Catch then shows 0
                    ' and returns False, but the load continues.
                    FunBlnUpdateControlsWUI101 = False
                End Try

                ' The raw integer is scaled by fintPDecimal, so 12345 with 2 decimals becomes
                ' 123.45. Any count other than 1..3 leaves the value as it is.
                If fintPDecimal = 1 Then
                    vReg = vReg / 10
                ElseIf fintPDecimal = 2 Then
                    vReg = vReg / 100
                ElseIf fintPDecimal = 3 Then
                    vReg = vReg / 1000
                Else
                    vReg = vReg
                End If

                ' The text box shows the scaled value unrounded, while the numeric control gets it
                ' rounded. That assignment has no Try, so an out-of-range setpoint goes to the
                ' outer Catch.
                Me.txtTotSP_Al1.Text = CStr(vReg)


                Me.nUpDowSetPoint1.Value = CDec(Math.Round(CDbl(vReg), fintPDecimal))

            End If
            If vIDEquip = 22 Then
                'Set point2
                'SPAL2: 
                'Me.nUpDowSetPoint2
                vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'SPAL2' ;"
                vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
                If vReg <> -1 Then
                    If vReg > 32768 Then
                        Me.nUpDowSetPoint2.Value = -1 * (65536 - vReg)
                    Else
                        Try
                            Me.nUpDowSetPoint2.Value = vReg
                        Catch ex As Exception
                            Me.nUpDowSetPoint2.Value = 0
                            FunBlnUpdateControlsWUI101 = False
                        End Try
                    End If

                    Me.nUpDowSetPoint2.Value = Math.Round(Me.nUpDowSetPoint2.Value, fintPDecimal)
                Else
                    Me.nUpDowSetPoint2.Value = 0
                    ' Unlike setpoint 1, a missing SPAL2 on equipment 22 throws. This aborts the
                    ' frequency, filter, unit, grid and retransmission loads.
                    Throw (New Exception("An exception has occurred."))
                End If
            ElseIf vIDEquip = 40 Then
                'Me.nUpDowSetPoint2
                vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'SPAL2L' ;"
                ' Equipment 40 builds setpoint 2 from SPAL2L and SPAL2H, exactly as setpoint 1 is
                ' built.
                fIntAuxTotLow = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
                If fIntAuxTotLow < 0 Then fIntAuxTotLow = 65536 - ((-1) * (fIntAuxTotLow))

                vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'SPAL2H' ;"
                fIntAuxTotHigh = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
                If fIntAuxTotHigh < 0 Then fIntAuxTotHigh = 65536 - ((-1) * (fIntAuxTotHigh))

                Try
                    Call FunBln_Convert_4BytesToInt32(New Byte() {fIntAuxTotLow Mod 256, fIntAuxTotLow \ 256, fIntAuxTotHigh Mod 256, fIntAuxTotHigh \ (256)}, vReg)
                Catch ex As Exception
                    vReg = 0
                    FunBlnUpdateControlsWUI101 = False
                End Try


                If fintPDecimal = 1 Then
                    vReg = vReg / 10
                ElseIf fintPDecimal = 2 Then
                    vReg = vReg / 100
                ElseIf fintPDecimal = 3 Then
                    vReg = vReg / 1000
                Else
                    vReg = vReg
                End If


                Me.txtTotSP_Al2.Text = CStr(vReg)

                Me.nUpDowSetPoint2.Value = CDec(Math.Round(CDbl(vReg), fintPDecimal))

            End If


            '--------------------------------------------------------------------------
            'Entrada Frequencia minima
            'FMNIN: 
            'Me.nUDEntradaFreqMin
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'FMNIN' ;"
            ' A missing minimum input frequency sets 0 and then throws, so nothing after it is
            ' loaded.
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                Me.nUDEntradaFreqMin.Value = vReg
            Else
                Me.nUDEntradaFreqMin.Value = 0
                Throw (New Exception("An exception has occurred."))
            End If
            'Entrada Frequencia maxima
            'FMXIN: 
            'Me.nUDEntradaFreqMax
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'FMXIN' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                Me.nUDEntradaFreqMax.Value = vReg
            Else
                Me.nUDEntradaFreqMax.Value = 0
                Throw (New Exception("An exception has occurred."))
            End If
            ' The maximum-frequency group is enabled only when sensor index 16 is selected. This
            ' reads the index loaded from TYPIN at the start.
            If Me.cmbTipoSensor.SelectedIndex = 16 Then
                Me.gbFreqMax.Enabled = True
            Else
                Me.gbFreqMax.Enabled = False
            End If

            'Filtro entrada:
            'FLTIN: 
            'Me.nUDFiltroEntrada
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'FLTIN' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                Me.nUDFiltroEntrada.Value = vReg
            Else
                ' The fallback of 1 is written before the Throw, so the filter control shows 1
                ' when the load is aborted here.
                Me.nUDFiltroEntrada.Value = 1
                Throw (New Exception("An exception has occurred."))
            End If

            'Unidade temperatura:
            'UNTMP: 
            'Me.optTempC 
            vQuery = "SELECT * FROM [" & vNomeEquip & "_Config] WHERE Mnemonico = 'UNTMP' ;"
            vReg = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
            If vReg <> -1 Then
                ' 0 selects Celsius and any other stored value selects Fahrenheit. When UNTMP is
                ' missing, neither option is changed before the Throw.
                If vReg = 0 Then
                    Me.optTempC.Checked = True
                Else
                    Me.optTempF.Checked = True
                End If
            Else
                Throw (New Exception("An exception has occurred."))
            End If

            ' Passes the indicated maximum first and the minimum second, using the values already
            ' rounded and range-checked above.
            Call Sub_PopulateGridLin(CSng(Me.nUpDowIndMax.Value), CSng(Me.nUpDowIndMin.Value))

            'Lê info para combos em campo:
            SubUpdateCtrlRetrans()

            If vIDEquip = 40 Then
                ' Only equipment 40 has totalizer controls to refresh, and only when every earlier
                ' step succeeded.
                Call Sub_UPDTotControlsWUI101T()
            End If

        Catch ex As Exception
            ' Any exception not handled inside a step ends here, leaving the controls loaded so
            ' far in place and returning False.
            FunBlnUpdateControlsWUI101 = False
        End Try
    End Function


    ''' <summary>
    ''' Reads the accumulated and partial totals from the "&lt;name&gt;_Modbus" table, each as a
    ''' pair of 16-bit words combined into a 32-bit value. It scales each total by fintPDecimal and
    ''' shows it as text. It has no outer Try, so errors from the database reads reach the caller.
    ''' Only a failed byte conversion turns the result False.
    ''' </summary>
    Public Function funblnUpdateTotMonitTOT() As Boolean
        Dim vQuery As String = ""
        Dim vReg As Double
        Dim vIDEquip As Integer, vNomeEquip As String 'Tipo e Nome do Equipamento (para definir a Tabela a ler dados)
        Dim fIntAuxTotLow As Integer
        Dim fIntAuxTotHigh As Integer

        vIDEquip = 0
        vNomeEquip = ""
        ' The equipment name picks the Modbus table here, not the Config table.
        Call Sub_GetIDandNomeEqui(vIDEquip, vNomeEquip)

        funblnUpdateTotMonitTOT = True

        'Leitura de Totalizador
        'ACUML/H: 
        'Me.txtMonit_Tot_Acum 
        vQuery = "SELECT * FROM [" & vNomeEquip & "_Modbus] WHERE Mnemonico = 'ACUML' ;"
        ' ACUML is the low word; a negative reading is shifted into 0..65535, so -1 becomes 65535.
        fIntAuxTotLow = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
        If fIntAuxTotLow < 0 Then fIntAuxTotLow = 65536 - ((-1) * (fIntAuxTotLow))

        vQuery = "SELECT * FROM [" & vNomeEquip & "_Modbus] WHERE Mnemonico = 'ACUMH' ;"
        fIntAuxTotHigh = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
        If fIntAuxTotHigh < 0 Then fIntAuxTotHigh = 65536 - ((-1) * (fIntAuxTotHigh))

        Try
            ' Same byte layout as the setpoints: {low Mod 256, low \ 256, high Mod 256, high \
            ' 256}. vReg is Double here.
            Call FunBln_Convert_4BytesToInt32(New Byte() {fIntAuxTotLow Mod 256, fIntAuxTotLow \ 256, fIntAuxTotHigh Mod 256, fIntAuxTotHigh \ (256)}, vReg)
        Catch ex As Exception
            vReg = 0
            funblnUpdateTotMonitTOT = False
        End Try

        ' Scaling uses the fintPDecimal value last set from ENGDP, for example raw 5000 with 3
        ' decimals shows 5.
        If fintPDecimal = 1 Then
            vReg = vReg / 10
        ElseIf fintPDecimal = 2 Then
            vReg = vReg / 100
        ElseIf fintPDecimal = 3 Then
            vReg = vReg / 1000
        Else
            vReg = vReg
        End If


        Me.txtMonit_Tot_Acum.Text = CStr(vReg)

        'PARCL/H: 
        'Me.txtMonit_Tot_Parcial 
        vQuery = "SELECT * FROM [" & vNomeEquip & "_Modbus] WHERE Mnemonico = 'PARCL' ;"
        ' The partial total is read as the PARCL/PARCH pair and combined and scaled the same way
        ' as the accumulated total.
        fIntAuxTotLow = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
        If fIntAuxTotLow < 0 Then fIntAuxTotLow = 65536 - ((-1) * (fIntAuxTotLow))

        vQuery = "SELECT * FROM [" & vNomeEquip & "_Modbus] WHERE Mnemonico = 'PARCH' ;"
        fIntAuxTotHigh = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vQuery, "Mnemonico")
        If fIntAuxTotHigh < 0 Then fIntAuxTotHigh = 65536 - ((-1) * (fIntAuxTotHigh))

        Try
            Call FunBln_Convert_4BytesToInt32(New Byte() {fIntAuxTotLow Mod 256, fIntAuxTotLow \ 256, fIntAuxTotHigh Mod 256, fIntAuxTotHigh \ (256)}, vReg)
        Catch ex As Exception
            vReg = 0
            funblnUpdateTotMonitTOT = False
        End Try

        If fintPDecimal = 1 Then
            vReg = vReg / 10
        ElseIf fintPDecimal = 2 Then
            vReg = vReg / 100
        ElseIf fintPDecimal = 3 Then
            vReg = vReg / 1000
        Else
            vReg = vReg
        End If


        ' A failed conversion of the partial total shows 0 and returns False, without affecting
        ' the accumulated total already displayed.
        Me.txtMonit_Tot_Parcial.Text = CStr(vReg)
    End Function


End Class
