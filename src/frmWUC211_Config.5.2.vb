' Loads one equipment's settings from the "<name>_Config" table of the Trab.mdb work database into
' this form's controls, and writes them back. Each setting is a row keyed by a mnemonic such as
' TYPIN or SPAL1. FunBlnUpdateControlsWUC211 reads the mnemonics one by one and turns 16-bit
' two's-complement values into signed numbers. It rounds them to the decimal places read from
' ENGDP, then calls Sub_PopulateGridLin to fill the linearization grid.
' FunBlnSalvarConfigDB_WUC211 goes through the same controls in reverse: it re-encodes negatives,
' writes each value with MDBFunInt_UpdateConfigWUC211, and hands the grid to
' FunBln_SaveDBGridValueLin. The field fintPDecimal is set while loading and used by every later
' rounding step, so the ENGDP read has to come before them.
Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    'Declaração de objeto Business da classe de Business.

#Region " Code Modules "

#Region " Sub e Function Modules "

    '
    ' Function:    FunBlnUpdateControlsWUC211
    ' Purpose:     Atualiza os controles do frmWUC211_Config.
    ' Arguments:
    '               Nenhum
    ' Returns:     True se sucesso. False se algum problema foi encontrado.
    ' Notes:
    '
    Public Function FunBlnUpdateControlsWUC211() As Boolean

        ' The outer Try turns any exception not handled inside into a False result and skips every
        ' remaining step. That includes the grid fill and SubUpdateCtrlRetrans at the end, so a
        ' failure part way through leaves the later controls as they were.
        Try
            ' The function starts as success, and individual steps lower it to False. The TYPIN
            ' and ENGDP branches never do, so a missing sensor type or decimal point alone still
            ' returns True.
            FunBlnUpdateControlsWUC211 = True

            ' Holds the raw stored value of each mnemonic in turn. Unsigned 16-bit numbers above
            ' 32768 are kept here and decoded into negatives before use.
            Dim f As Single

            Dim strQuery As String = Nothing

            f = 0

            ' Obtém id do equipamento.
            Dim J2 As Integer = 0, sNome As String = ""
            ' After this call sNome names the equipment, and it is concatenated into the table
            ' name "[sNome_Config]" of every query below.
            Call Sub_GetIDandNomeEqui(J2, sNome)


            'Popula Tipo Sensor.

            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'TYPIN' ;"

            ' The value is looked up in Trab.mdb under the application database path. The code
            ' below treats a result of -1 as "no value stored".
            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' ComboBox.SelectedIndex throws ArgumentOutOfRangeException for an index outside
                ' the item list. Such an exception is caught only by the outer Catch, which ends
                ' the load with False.
                Me.cmbTipoSensor.SelectedIndex = CInt(f)

            Else

                Me.cmbTipoSensor.SelectedIndex = 0

            End If

            'Popula Ponto Decimal.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'ENGDP' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' The stored decimal point is both shown and kept in fintPDecimal. Every
                ' Math.Round below uses that field, which is why this read must stay ahead of
                ' them.
                Me.cmbPontoDecimal.SelectedIndex = CInt(f)
                Me.fintPDecimal = CInt(f)

            Else

                Me.cmbPontoDecimal.SelectedIndex = 0
                Me.fintPDecimal = 0

            End If

            'Popula OffSet.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'OFSIN' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' Values above 32768 are read as 16-bit two's complement. For example, a stored
                ' 65526 becomes -(65536 - 65526) = -10. Exactly 32768 stays positive. A decoded
                ' negative below the control's Minimum is not caught here and falls to the outer
                ' Catch.
                If f > 32768 Then

                    Me.nUpDowOffSet.Value = CDec(-1 * (65536 - f))
                Else
                    ' NumericUpDown.Value throws when the value is outside its Minimum..Maximum
                    ' range. This inner Catch then puts 0 in the control and marks the result
                    ' False, and loading goes on with the next setting.
                    Try
                        Me.nUpDowOffSet.Value = f
                    Catch ex As Exception

                        FunBlnUpdateControlsWUC211 = False
                        Me.nUpDowOffSet.Value = 0

                    End Try

                End If

            Else

                ' Unlike the sensor type and decimal point, a missing offset marks the result
                ' False.
                Me.nUpDowOffSet.Value = 0
                FunBlnUpdateControlsWUC211 = False

            End If

            'Popula Indicação Máxima.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'ENGHI' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' Same two's-complement decoding and range handling as the offset, applied to the
                ' maximum indication.
                If f > 32768 Then

                    Me.nUpDowIndMax.Value = CDec(-1 * (65536 - f))
                Else
                    Try
                        Me.nUpDowIndMax.Value = f
                    Catch ex As Exception

                        FunBlnUpdateControlsWUC211 = False
                        Me.nUpDowIndMax.Value = 0

                    End Try
                End If

                ' The value is rounded to fintPDecimal places with Math.Round on Decimal, which
                ' rounds midpoints to even. For example, with 1 decimal, 12.34 becomes 12.3 and
                ' 12.25 becomes 12.2. A fintPDecimal outside 0..28 would throw into the outer
                ' Catch.
                Me.nUpDowIndMax.Value = Math.Round(Me.nUpDowIndMax.Value, Me.fintPDecimal)
            Else
                FunBlnUpdateControlsWUC211 = False
                ' The default when no maximum is stored is 1000, while a missing minimum defaults
                ' to 0 below.
                nUpDowIndMax.Value = CDec(1000)
            End If

            'Popula Indicação Mínima.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'ENGLO' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                If f > 32768 Then

                    ' Same decoding as the other signed values. The decoded minimum and maximum
                    ' are later passed to Sub_PopulateGridLin.
                    Me.nUpDowIndMin.Value = CDec(-1 * (65536 - f))
                Else
                    Try
                        Me.nUpDowIndMin.Value = f
                    Catch ex As Exception

                        FunBlnUpdateControlsWUC211 = False
                        Me.nUpDowIndMin.Value = 0

                    End Try
                End If

                Me.nUpDowIndMin.Value = Math.Round(Me.nUpDowIndMin.Value, Me.fintPDecimal)
            Else
                FunBlnUpdateControlsWUC211 = False
                nUpDowIndMin.Value = CDec(0)
            End If

            'Popula Tipo de Burn Out.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'BRSEL' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' Like the sensor type, a stored index outside the burn-out list makes
                ' SelectedIndex throw into the outer Catch.
                Me.cmbTipoBurnOut.SelectedIndex = CInt(f)

            Else
                FunBlnUpdateControlsWUC211 = False
                Me.cmbTipoBurnOut.SelectedIndex = 0

            End If

            'Popula Burn Out Range Menor.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'BRUNDER' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                If f > 32768 Then

                    ' Low burn-out range, decoded and rounded like the indication limits. Its
                    ' default when missing is 1000.
                    Me.nUpDowBOLow.Value = CDec(-1 * (65536 - f))
                Else
                    Try
                        Me.nUpDowBOLow.Value = f
                    Catch ex As Exception

                        FunBlnUpdateControlsWUC211 = False
                        Me.nUpDowBOLow.Value = 0

                    End Try
                End If

                Me.nUpDowBOLow.Value = Math.Round(Me.nUpDowBOLow.Value, Me.fintPDecimal)
            Else
                FunBlnUpdateControlsWUC211 = False
                nUpDowBOLow.Value = CDec(1000)
            End If

            'Popula Burn Out Range Maior.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'BRUPPER' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                If f > 32768 Then

                    ' High burn-out range, decoded the same way. Its default when missing is 0.
                    Me.nUpDowBOHigh.Value = CDec(-1 * (65536 - f))
                Else
                    Try
                        Me.nUpDowBOHigh.Value = f
                    Catch ex As Exception

                        FunBlnUpdateControlsWUC211 = False
                        Me.nUpDowBOHigh.Value = 0

                    End Try
                End If

                Me.nUpDowBOHigh.Value = Math.Round(Me.nUpDowBOHigh.Value, Me.fintPDecimal)
            Else
                FunBlnUpdateControlsWUC211 = False
                nUpDowBOHigh.Value = CDec(0)
            End If

            'Popula Condição de Alarme.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'TPAL1' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' TPAL1 packs two fields into one byte: bits 4–7 hold the relay flag and bits 0–3
                ' the alarm condition index. For example, a stored 19 (&H13) gives relay = 16 / 16
                ' = 1. The masked value is always a multiple of 16, so the division is exact.
                Dim relay As Integer = ((CLng(f) And &HF0) / &H10)
                ' Keeps only the low nibble. The stored 19 therefore selects condition index 3.
                f = (CLng(f) And &HF)

                ' Only element 1 of the fcmbCondAlarme combo array is filled from TPAL1.
                Me.fcmbCondAlarme(1).SelectedIndex = CInt(f)

                ' Only a relay nibble of exactly 1 checks the box, so any other nibble value
                ' leaves it unchecked.
                If (relay = 1) Then
                    Me.configRele.CheckState = CheckState.Checked
                Else
                    Me.configRele.CheckState = CheckState.Unchecked
                End If

            Else

                FunBlnUpdateControlsWUC211 = False
                Me.fcmbCondAlarme(1).SelectedIndex = 0

            End If

            'Popula Histerese.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'HTAL1' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' Hysteresis, decoded from two's complement and rounded to fintPDecimal like the
                ' other signed values.
                If f > 32768 Then

                    Me.nUpDowHisterese1.Value = CDec(-1 * (65536 - f))
                Else
                    Try
                        Me.nUpDowHisterese1.Value = f
                    Catch ex As Exception

                        FunBlnUpdateControlsWUC211 = False
                        Me.nUpDowHisterese1.Value = 0

                    End Try
                End If

                Me.nUpDowHisterese1.Value = Math.Round(Me.nUpDowHisterese1.Value, Me.fintPDecimal)
            Else
                FunBlnUpdateControlsWUC211 = False
                nUpDowHisterese1.Value = CDec(0)
            End If

            'Popula Atraso 1.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'T1AL1' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' First alarm delay. It uses the same decoding and rounding as the other signed
                ' values, so it is also rounded to the display decimal places.
                If f > 32768 Then

                    Me.nUpDowA1TEspera1.Value = CDec(-1 * (65536 - f))
                Else
                    Try

                        Me.nUpDowA1TEspera1.Value = f

                    Catch ex As Exception

                        Me.nUpDowA1TEspera1.Value = 0
                        FunBlnUpdateControlsWUC211 = False

                    End Try
                End If

                Me.nUpDowA1TEspera1.Value = Math.Round(Me.nUpDowA1TEspera1.Value, Me.fintPDecimal)
            Else
                Me.nUpDowA1TEspera1.Value = CDec(0)
                FunBlnUpdateControlsWUC211 = False
            End If

            'Popula Atraso 2.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'T2AL1' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' Second alarm delay, handled exactly like the first.
                If f > 32768 Then

                    Me.nUpDowA1TEspera2.Value = CDec(-1 * (65536 - f))
                Else
                    Try

                        Me.nUpDowA1TEspera2.Value = f

                    Catch ex As Exception

                        Me.nUpDowA1TEspera2.Value = 0
                        FunBlnUpdateControlsWUC211 = False

                    End Try
                End If

                Me.nUpDowA1TEspera2.Value = Math.Round(Me.nUpDowA1TEspera2.Value, Me.fintPDecimal)
            Else
                Me.nUpDowA1TEspera2.Value = CDec(0)
                FunBlnUpdateControlsWUC211 = False
            End If

            'Popula SetPoint1.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'SPAL1' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then

                ' Set point of alarm 1. On saving, the same value is also written to SPAL2.
                If f > 32768 Then

                    Me.nUpDowSetPoint1.Value = CDec(-1 * (65536 - f))
                Else
                    Try
                        Me.nUpDowSetPoint1.Value = f
                    Catch ex As Exception

                        Me.nUpDowSetPoint1.Value = 0
                        FunBlnUpdateControlsWUC211 = False

                    End Try
                End If

                Me.nUpDowSetPoint1.Value = Math.Round(Me.nUpDowSetPoint1.Value, Me.fintPDecimal)

            Else
                Me.nUpDowSetPoint1.Value = 0
                FunBlnUpdateControlsWUC211 = False
            End If

            'Popula Freq min de entrada.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'FMNIN' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            ' The input frequencies are not decoded or rounded. They are copied straight into the
            ' controls.
            If f <> -1 Then
                Me.nUDEntradaFreqMin.Value = CDec(f)
            Else
                Me.nUDEntradaFreqMin.Value = CDec(0)
                ' Unlike the settings above, a missing minimum input frequency throws. The outer
                ' Catch then returns False and skips every remaining step, including the
                ' linearization grid.
                Throw New Exception("An exception has occurred.")
            End If

            'Popula Freq max de entrada.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'FMXIN' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then
                Me.nUDEntradaFreqMax.Value = CDec(f)
            Else
                Me.nUDEntradaFreqMax.Value = CDec(0)
                ' A missing maximum frequency likewise aborts the rest of the load, including the
                ' gbFreqMax enable below.
                Throw New Exception("An exception has occurred.")
            End If

            'Define se o frame da freq max será habilitado ou não.
            If Me.cmbTipoSensor.SelectedIndex = 16 Then
                ' Sensor type index 16 is the only one that enables the maximum-frequency group.
                ' The cmbTipoSensor_SelectedIndexChanged handler applies the same rule, so the two
                ' checks must change together.
                Me.gbFreqMax.Enabled = True
            Else
                Me.gbFreqMax.Enabled = False
            End If

            'Popula Filtro de entrada.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'FLTIN' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")

            If f <> -1 Then
                Me.nUDFiltroEntrada.Value = CDec(f)
            Else
                ' When the input filter is missing, the control is set to 1 before the load is
                ' aborted.
                Me.nUDFiltroEntrada.Value = CDec(1)
                Throw New Exception("An exception has occurred.")
            End If


            'OPÇÃO DE UNIDADES DE TEMPERATURA.
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'UNTMP' ;"

            f = Mod_DataBase.MDBFunSng_GetValueFromConfig( _
                                        gstrAppPathDB & "Trab.mdb", _
                                        strQuery, _
                                        "Mnemonico")


            ' Temperature unit code 0 selects Celsius and 1 Fahrenheit. Any other stored value
            ' selects Kelvin, matching the 0/1/2 codes written on save.
            If f <> -1 Then
                If (f = 0) Then
                    optTempC.Checked = True
                ElseIf (f = 1) Then
                    optTempF.Checked = True
                Else
                    optTempK.Checked = True
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If

            ' Runs only after every read above has succeeded without throwing, so the grid and
            ' LINON are refreshed last. The rounding inside it relies on fintPDecimal already
            ' being set.
            Call Sub_PopulateGridLin(CType(Me.nUpDowIndMax.Value, Single), _
                                     CType(Me.nUpDowIndMin.Value, Single))

            SubUpdateCtrlRetrans()


        Catch ex As Exception
            FunBlnUpdateControlsWUC211 = False
        End Try

    End Function

    '
    ' Function:    FunBlnSalvarConfigDB_WUC211
    ' Purpose:     Salva as configurações do equipamento no BD.
    ' Arguments:    None
    ' Returns:     True if successful. False if a problem found.
    ' Notes:
    '
    Public Function FunBlnSalvarConfigDB_WUC211( _
                                    ) _
               As Boolean

        ' A single Single holds each value as it is converted and then passed to
        ' MDBFunInt_UpdateConfigWUC211. Rounded Decimal control values are converted to Single on
        ' assignment.
        Dim sValDecimais As Single = 0
        ' Every mnemonic is written even after an earlier write fails. This flag just remembers
        ' whether any write reported a count of 0 or less.
        Dim blnSuccess As Boolean = True

        'Obtem id do equipamento.
        Dim J As Integer = 0, sNome As String = ""
        Call Sub_GetIDandNomeEqui(J, sNome)

        'CONFIGURAÇÕES DE ENTRADAS. *****************************************************************************************************************

        'TIPO DE ENTRADA.
        sValDecimais = Me.cmbTipoSensor.SelectedIndex
        ' A return of 0 or less from the update is counted as a failed write.
        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("TYPIN", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'PONTO DECIMAL.
        Dim decimais As Integer = Me.cmbPontoDecimal.SelectedIndex
        ' decimais is taken from the combo box at save time, not from fintPDecimal, so a decimal
        ' point changed by the user is what drives all rounding below.
        sValDecimais = decimais

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("ENGDP", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'OFFSET.
        sValDecimais = Math.Round(Me.nUpDowOffSet.Value, decimais)
        ' Encoding is the reverse of the decoding in FunBlnUpdateControlsWUC211. For example, -10
        ' is stored as 65536 - 10 = 65526, and positive values are stored unchanged.
        If (sValDecimais < 0) Then
            sValDecimais = 65536 - (sValDecimais * -1)
        End If

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("OFSIN", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'INDICAÇÃO MÁXIMA.
        sValDecimais = Math.Round(Me.nUpDowIndMax.Value, decimais)
        ' The maximum indication is rounded to decimais and encoded like the offset before it is
        ' written.
        If (sValDecimais < 0) Then
            sValDecimais = 65536 - (sValDecimais * -1)
        End If

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("ENGHI", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'INDICAÇÃO MÍNIMA.
        sValDecimais = Math.Round(Me.nUpDowIndMin.Value, decimais)
        If (sValDecimais < 0) Then
            sValDecimais = 65536 - (sValDecimais * -1)
        End If

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("ENGLO", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'TIPO DE BURN OUT.
        sValDecimais = Me.cmbTipoBurnOut.SelectedIndex
        ' Combo indexes are written as they are, with no rounding or encoding.
        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("BRSEL", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'BURN OUT RANGE MENOR.
        sValDecimais = Math.Round(Me.nUpDowBOLow.Value, decimais)
        If (sValDecimais < 0) Then
            sValDecimais = 65536 - (sValDecimais * -1)
        End If

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("BRUNDER", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'BURN OUT RANGE MAIOR.
        sValDecimais = Math.Round(Me.nUpDowBOHigh.Value, decimais)
        If (sValDecimais < 0) Then
            sValDecimais = 65536 - (sValDecimais * -1)
        End If

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("BRUPPER", sValDecimais) <= 0) Then
            blnSuccess = False
        End If


        'CONFIGURAÇÕES DE SAÍDAS. *******************************************************************************************************************

        'Condição de alarme.
        Dim auxNOTC As Integer = 0
        sValDecimais = CType(Me.fcmbCondAlarme(1).SelectedIndex, Single)

        ' Any state other than Unchecked, so Checked or Indeterminate, sets the relay flag.
        If (Me.configRele.CheckState <> 0) Then
            auxNOTC = 1
        Else
            auxNOTC = 0
        End If

        ' Puts the relay flag into bit 4 beside the condition index, the same layout the loader
        ' unpacks. For example, condition 3 with the relay checked gives 3 Or 16 = 19.
        sValDecimais = CLng(sValDecimais) Or CLng(auxNOTC * &H10)

        If (MDBFunInt_UpdateConfigWUC211("TPAL1", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'HISTERESE.
        sValDecimais = Math.Round(Me.nUpDowHisterese1.Value, decimais)
        ' Hysteresis is rounded and encoded the same way as the input values.
        If (sValDecimais < 0) Then
            sValDecimais = 65536 - (sValDecimais * -1)
        End If

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("HTAL1", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'ESPERA 1.
        sValDecimais = Math.Round(Me.nUpDowA1TEspera1.Value, decimais)
        ' Both delays go through the same rounding and negative encoding as the other signed
        ' values.
        If (sValDecimais < 0) Then
            sValDecimais = 65536 - (sValDecimais * -1)
        End If

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("T1AL1", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'ESPERA 2.
        sValDecimais = Math.Round(Me.nUpDowA1TEspera2.Value, decimais)
        If (sValDecimais < 0) Then
            sValDecimais = 65536 - (sValDecimais * -1)
        End If

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("T2AL1", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'SET POINT.
        sValDecimais = Math.Round(Me.nUpDowSetPoint1.Value, decimais)
        If (sValDecimais < 0) Then
            sValDecimais = 65536 - (sValDecimais * -1)
        End If

        ' The one set point control is written to both SPAL1 and SPAL2, so the two rows always get
        ' the same encoded value from this form.
        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("SPAL1", sValDecimais) <= 0) Then
            blnSuccess = False
        End If
        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("SPAL2", sValDecimais) <= 0) Then
            blnSuccess = False
        End If


        'FREQ MAXIMA DE ENTRADA.
        sValDecimais = Me.nUDEntradaFreqMax.Value
        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("FMXIN", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'FREQ MINIMA DE ENTRADA.
        sValDecimais = Me.nUDEntradaFreqMin.Value
        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("FMNIN", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'FILTRO DE ENTRADA.
        sValDecimais = Me.nUDFiltroEntrada.Value
        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("FLTIN", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'CONFIGURAÇÕES DE INDICAÇÃO DE SAÍDA LINEARIZADA. *******************************************************************************************
        If (Not FunBln_SaveDBGridValueLin(decimais)) Then
            blnSuccess = False
        End If

        ' RETRANSMISSÃO CLÁSSICA .**********************************************************************************************************
        If (Not FunblnSaveDBCtrlRetrans(decimais)) Then
            blnSuccess = False
        End If
        'CONFIGURAÇÕES DO WUC.*********************************************************************************************************
        If (optTempC.Checked) Then
            sValDecimais = 0
        ElseIf (optTempF.Checked) Then
            sValDecimais = 1
        Else
            sValDecimais = 2 ' Kelvin
        End If

        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("UNTMP", sValDecimais) <= 0) Then
            blnSuccess = False
        End If

        'Verificando os resultados.
        If (Not blnSuccess) Then
            FunBlnSalvarConfigDB_WUC211 = False
        Else
            FunBlnSalvarConfigDB_WUC211 = True
        End If

    End Function

    '
    ' Function:    Sub_PopulateGridLin
    ' Purpose:     Popula o grid das indicações linearizadas.
    ' Arguments:    psngIndMax, psngIndMin
    ' Returns:     Nada
    ' Notes:
    '
    Private Sub Sub_PopulateGridLin(ByVal psngIndMax As Single, _
                                    ByVal psngIndMin As Single)

        ' Rebuilds the linearization grid with 20 input/output pairs read from the database, then
        ' sets the enable box from LINON. The two limit parameters are not read by this body.
        Dim strQuery As String = ""
        Dim strMnemonico As String = ""
        Dim strMnemonicoOut As String = ""
        Dim sngValDecIn As Single = 0
        Dim sngValDecOut As Single = 0
        Dim sngLinOn As Single

        'Obtem id do equipamento.
        Dim J As Integer = 0, sNome As String = ""
        Call Sub_GetIDandNomeEqui(J, sNome)

        ' Clearing first means each call replaces the rows instead of adding to them, so the grid
        ' always holds exactly the 20 rows built below.
        Me.dgViewLin.Rows.Clear()

        'Popula Valores de entrada e saída da tabela de indicação de saída linearizada.
        For i As Byte = 1 To 20 Step 1

            ' Mnemonics are zero-padded to two digits. For example, i = 5 gives LIN_IN_05 and i =
            ' 12 gives LIN_IN_12, the same names FunBln_SaveDBGridValueLin writes.
            If (i < 10) Then
                strMnemonico = "LIN_IN_0" & i.ToString
            Else
                strMnemonico = "LIN_IN_" & i.ToString
            End If
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = '" & strMnemonico & "' ;"
            sngValDecIn = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            If sngValDecIn <> -1 Then
                ' Same 16-bit two's-complement decoding as the form controls. For example, a
                ' stored 65500 becomes -36.
                If sngValDecIn > 32768 Then
                    sngValDecIn = -1 * (65536 - sngValDecIn)
                Else
                    Try
                        sngValDecIn = sngValDecIn
                    Catch ex As Exception
                        sngValDecIn = 0
                    End Try
                End If

                ' The value is rounded through Double to fintPDecimal places, so ENGDP must
                ' already have been read by FunBlnUpdateControlsWUC211.
                sngValDecIn = CSng(Math.Round(CType(sngValDecIn, Double), fintPDecimal))
            Else
                ' A missing point shows as 0 instead of aborting the fill.
                sngValDecIn = 0
            End If

            If (i < 10) Then
                strMnemonicoOut = "LIN_OUT_0" & i.ToString
            Else
                strMnemonicoOut = "LIN_OUT_" & i.ToString
            End If
            strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = '" & strMnemonicoOut & "' ;"
            sngValDecOut = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            ' The output column is decoded, rounded and defaulted exactly like the input column.
            If sngValDecOut <> -1 Then
                If sngValDecOut > 32768 Then
                    sngValDecOut = -1 * (65536 - sngValDecOut)
                Else
                    Try
                        sngValDecOut = sngValDecOut
                    Catch ex As Exception
                        sngValDecOut = 0
                    End Try
                End If

                sngValDecOut = CSng(Math.Round(CType(sngValDecOut, Double), fintPDecimal))
            Else
                sngValDecOut = 0
            End If

            ' The row holds the point number and both values as text. Column 0 is later used to
            ' rebuild the mnemonic when saving.
            Dim sngArrayLin() As String = {CStr(i), CStr(sngValDecIn), CStr(sngValDecOut)}

            Me.dgViewLin.Rows.Add(sngArrayLin)

        Next

        'Popula Habilita Linearização.
        strQuery = "SELECT * FROM [" & sNome & "_Config] WHERE Mnemonico = 'LINON' ;"
        sngLinOn = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

        ' When LINON is missing, the check box keeps whatever state it already had.
        If (sngLinOn <> -1) Then
            ' Only 0 clears the box, and any other stored value checks it.
            If (sngLinOn = 0) Then
                Me.chkHabilitaLin.Checked = False
            Else ' <> 0
                Me.chkHabilitaLin.Checked = True
            End If
        End If

    End Sub

    '
    ' Function:    FunBln_SaveDBGridValueLin
    ' Purpose:     Salva os dados da tabela de indicção linearizada no BD. 
    ' Arguments:    pintPDecimal
    ' Returns:     True if successful. False if a problem found.
    ' Notes:
    '
    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) _
                 As Boolean

        Dim blnSuccess As Boolean = True
        Dim sngAux As Single = 0

        'Obtem id do equipamento.
        Dim J As Integer = 0, sNome As String = ""
        Call Sub_GetIDandNomeEqui(J, sNome)

        'Salvando tabela de indicação de saída linearizada.
        For i As Byte = 1 To CByte(Me.dgViewLin.Rows.Count) Step 1
            Dim strMnemonicIn As String = ""
            Dim strMnemonicOut As String = ""

            ' The zero padding is chosen from the loop counter i, while the digits come from the
            ' text in cell 0. The two agree only while cell 0 still holds the row's own number.
            If (i < 10) Then
                strMnemonicIn = "LIN_IN_0" & Me.dgViewLin.Rows(i - 1).Cells(0).Value
                strMnemonicOut = "LIN_OUT_0" & Me.dgViewLin.Rows(i - 1).Cells(0).Value
            Else
                strMnemonicIn = "LIN_IN_" & Me.dgViewLin.Rows(i - 1).Cells(0).Value
                strMnemonicOut = "LIN_OUT_" & Me.dgViewLin.Rows(i - 1).Cells(0).Value
            End If
            ' Cell values are converted implicitly to Single, so text that cannot be converted
            ' throws here.
            Dim sngLinIn As Single = Me.dgViewLin.Rows(i - 1).Cells(1).Value     ' Ind Entrada.
            Dim sngLinOut As Single = Me.dgViewLin.Rows(i - 1).Cells(2).Value    ' Ind Saída.

            ' Negative points are stored as 65536 plus the value. For example, -36 becomes 65500,
            ' the form Sub_PopulateGridLin decodes.
            If (sngLinIn < 0) Then
                sngLinIn = 65536 - (sngLinIn * -1)
            End If

            ' A failed write for one point is recorded, but the loop goes on with the remaining
            ' points.
            If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211(strMnemonicIn, sngLinIn) <= 0) Then
                blnSuccess = False
            End If

            If (sngLinOut < 0) Then
                sngLinOut = 65536 - (sngLinOut * -1)
            End If

            If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211(strMnemonicOut, sngLinOut) <= 0) Then
                blnSuccess = False
            End If

        Next

        'Habilita Linearização.
        If (chkHabilitaLin.Checked = True) Then
            ' LINON is written as 1 for checked and 0 for unchecked, which the loader maps back.
            sngAux = 1
        Else
            sngAux = 0
        End If
        If (Mod_WUC211.MDBFunInt_UpdateConfigWUC211("LINON", sngAux) <= 0) Then
            blnSuccess = False
        End If

        Return blnSuccess

    End Function

#End Region

#Region "FormWUC211_ConfigEventHandlers"

    Private Sub frmWUC211_Config_Load_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim J As Integer = 0, sNome As String = ""
        Call Sub_GetIDandNomeEqui(J, sNome)

        ' The window title is built from the equipment name returned by Sub_GetIDandNomeEqui.
        Me.Text = sNome & " Configuração"

        ' Resets the global gDwlStdModbus array to a single element each time the form loads.
        ReDim gDwlStdModbus(0)

    End Sub

    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click

        ' Saves all settings to the database before closing. The form closes whether or not the
        ' save reported success.
        Call FunBlnSalvarConfigDB_WUC211()

        Close()

    End Sub

    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        ' Overwrites the character of every key pressed in the sensor-type combo box, so the
        ' selection is changed only by picking from the list.
        e.KeyChar = CChar(String.Empty)
    End Sub

    ''' <summary>
    ''' Also runs when FunBlnUpdateControlsWUC211 sets SelectedIndex while loading, not only when
    ''' the user picks a type.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged

        Dim i As Integer

        'Teste Indice.
        i = Me.cmbTipoSensor.SelectedIndex

        'Define se o valor de indicação máximo e mínimo será habilitado ou não.
        Call Sub_HabilitaIndMinEIndMax()

        'Define se o frame da freq max será habilitado ou não.
        If i = 16 Then
            ' Index 16 is the only sensor type that enables the maximum-frequency group, the same
            ' rule the loader applies.
            Me.gbFreqMax.Enabled = True
        Else
            Me.gbFreqMax.Enabled = False
        End If

        ' A change is flagged on the main form only when the new index differs from the sensor
        ' type held by sObjBussinesWUC211. That happens only while a file is opened or saved.
        If i <> sObjBussinesWUC211.GetTipoSensor Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

#End Region

#End Region

End Class
