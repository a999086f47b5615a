' Fills the equipment configuration window from the equipment's configuration table in the
' Trab.mdb database, and writes the edited values back under the same mnemonics. Reading and
' writing are mirror images. Signed scaled values are stored as unsigned 16-bit numbers. The relay
' flag and alarm condition share one packed field. The decimal-point setting drives rounding of
' every scaled field. The load handler sets the title and resets shared state.
' FunBlnUpdateControlsWUC211 fills the controls and builds the linearization grid, then refreshes
' the retransmission controls. FunBlnSalvarConfigDB_WUC211, also run by the close button, saves
' the controls, the grid and the retransmission settings.
Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Função que irá ler no DB o valor de cada parametro de configuração do WUC211 e atualizar a página de configuração. 
    ''' </summary>

    Public Function FunBlnUpdateControlsWUC211() As Boolean

        ' lblnOk starts True and is cleared when most fields are missing or fail to convert, or
        ' when any exception reaches the outer Catch. A missing TYPIN or ENGDP falls back to index
        ' 0 without clearing it.
        Dim lblnOk As Boolean
        Dim lstrSQL As String
        Dim lsngValue As Single
        Dim lintIDEqui As Integer
        Dim lstrNomeEqui As String

        Try
            lblnOk = True

            lstrSQL = Nothing
            lsngValue = 0

            lstrNomeEqui = ""

            'obtém o ID do equipamento
            'EEQUI
            Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

            'TYPIN
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'TYPIN' ;"
            ' Every lookup treats a returned -1 as a missing value. Each query targets the table
            ' named after the equipment followed by _Config.
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                ' Changing SelectedIndex raises cmbTipoSensor_SelectedIndexChanged, which updates
                ' the min/max controls and the frequency box and may flag the file as changed. An
                ' index outside the list throws, and the outer Catch then abandons all later
                ' fields.
                cmbTipoSensor.SelectedIndex = lsngValue
            Else
                cmbTipoSensor.SelectedIndex = 0 'default
            End If


            'ENGDP
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            ' ENGDP has to be read before the scaled fields, because fintPDecimal rounds them
            ' below and also rounds the grid values in Sub_PopulateGridLin.
            If lsngValue <> -1 Then
                cmbPontoDecimal.SelectedIndex = lsngValue
                fintPDecimal = lsngValue
            Else
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If


            ''OFSIN
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'OFSIN' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                ' Decodes the stored unsigned 16-bit form. For example, 65531 becomes -(65536 -
                ' 65531) = -5, while values up to 32768 are kept as they are. This branch has no
                ' inner Try, so a decoded value outside the control's range goes to the outer
                ' Catch and skips every remaining field.
                If lsngValue > 32768 Then
                    nUpDowOffSet.Value = -1 * (65536 - lsngValue)
                Else
                    ' NumericUpDown throws when the value is outside its Minimum/Maximum. Here
                    ' that only zeroes this control, marks failure and carries on with the next
                    ' field.
                    Try
                        nUpDowOffSet.Value = CDec(lsngValue)
                    Catch ex As Exception
                        lblnOk = False
                        nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowOffSet.Value = 0
                lblnOk = False
            End If


            ''ENGHI
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'ENGHI' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                If lsngValue > 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - lsngValue)
                Else
                    Try
                        nUpDowIndMax.Value = CDec(lsngValue)
                    Catch ex As Exception
                        lblnOk = False
                        nUpDowIndMax.Value = 0
                    End Try
                End If
                ' Rounds to the decimal-point setting read above. For example, 12.346 with
                ' fintPDecimal = 2 becomes 12.35.
                nUpDowIndMax.Value = Math.Round(nUpDowIndMax.Value, fintPDecimal)
            Else
                lblnOk = False
                ' The fallback differs per field: ENGHI uses 1000, ENGLO uses 0.
                nUpDowIndMax.Value = 1000 'default value
            End If


            'ENGLO
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'ENGLO' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                If lsngValue > 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - lsngValue)
                Else
                    Try
                        nUpDowIndMin.Value = CDec(lsngValue)
                    Catch ex As Exception
                        lblnOk = False
                        nUpDowIndMin.Value = 0
                    End Try
                End If
                nUpDowIndMin.Value = Math.Round(nUpDowIndMin.Value, fintPDecimal)
            Else
                lblnOk = False
                nUpDowIndMin.Value = 0
            End If

            ''BRSEL
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'BRSEL' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                cmbTipoBurnOut.SelectedIndex = CInt(lsngValue)
            Else
                lblnOk = False
                cmbTipoBurnOut.SelectedIndex = 0 'default
            End If

            ''BRUNDER
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'BRUNDER' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                If lsngValue > 32768 Then
                    nUpDowBOLow.Value = -1 * (65536 - lsngValue)
                Else
                    Try
                        nUpDowBOLow.Value = CDec(lsngValue)
                    Catch ex As Exception
                        lblnOk = False
                        nUpDowBOLow.Value = 0
                    End Try
                End If
                nUpDowBOLow.Value = Math.Round(nUpDowBOLow.Value, fintPDecimal)
            Else
                lblnOk = False
                nUpDowBOLow.Value = 1000 'default value
            End If

            ''BRUPPER
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'BRUPPER' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                If lsngValue > 32768 Then
                    nUpDowBOHigh.Value = -1 * (65536 - lsngValue)
                Else
                    Try
                        nUpDowBOHigh.Value = CDec(lsngValue)
                    Catch ex As Exception
                        lblnOk = False
                        nUpDowBOHigh.Value = 0
                    End Try
                End If
                nUpDowBOHigh.Value = Math.Round(nUpDowBOHigh.Value, fintPDecimal)
            Else
                lblnOk = False
                nUpDowBOHigh.Value = 0 'default value
            End If

            'TPAL1
            Dim lbytTipoAlarme1 As Integer = 0
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'TPAL1' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                ' TPAL1 packs two values. The high nibble is the relay flag and the low nibble is
                ' the alarm condition index. For example, 19 (&H13): 19 And &HF0 = 16, and 16 / 16
                ' = 1, so the relay is checked; 19 And &HF = 3 gives condition index 3.
                lbytTipoAlarme1 = CInt(lsngValue) And &HF0
                lbytTipoAlarme1 = lbytTipoAlarme1 / &H10

                lsngValue = CInt(lsngValue) And &HF
                fcmbCondAlarme(1).SelectedIndex = lsngValue

                ' Only a high-nibble value of exactly 1 checks the relay box. When TPAL1 is
                ' missing, the box keeps whatever state it already had.
                If lbytTipoAlarme1 = 1 Then
                    configRele.CheckState = CheckState.Checked
                Else
                    configRele.CheckState = CheckState.Unchecked
                End If

            Else
                lblnOk = False
                fcmbCondAlarme(1).SelectedIndex = 0 'default
            End If


            'HTAL1
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'HTAL1' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                If lsngValue > 32768 Then
                    nUpDowHisterese1.Value = -1 * (65536 - lsngValue)
                Else
                    Try
                        nUpDowHisterese1.Value = CDec(lsngValue)
                    Catch ex As Exception
                        lblnOk = False
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)
            Else
                lblnOk = False
                nUpDowHisterese1.Value = 0
            End If

            'T1AL1
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'T1AL1' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                If lsngValue > 32768 Then
                    nUpDowA1TEspera1.Value = -1 * (65536 - lsngValue)
                Else
                    Try
                        nUpDowA1TEspera1.Value = CDec(lsngValue)
                    Catch ex As Exception
                        nUpDowA1TEspera1.Value = 0
                        lblnOk = False
                    End Try
                End If
                nUpDowA1TEspera1.Value = Math.Round(nUpDowA1TEspera1.Value, fintPDecimal)
            Else
                nUpDowA1TEspera1.Value = 0
                lblnOk = False
            End If

            'T2AL1
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'T2AL1' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                If lsngValue > 32768 Then
                    nUpDowA1TEspera2.Value = -1 * (65536 - lsngValue)
                Else
                    Try
                        nUpDowA1TEspera2.Value = CDec(lsngValue)
                    Catch ex As Exception
                        nUpDowA1TEspera2.Value = 0
                        lblnOk = False
                    End Try
                End If
                nUpDowA1TEspera2.Value = Math.Round(nUpDowA1TEspera2.Value, fintPDecimal)
            Else
                nUpDowA1TEspera2.Value = 0
                lblnOk = False
            End If

            'SPAL1
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'SPAL1' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                If lsngValue > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - lsngValue)
                Else
                    Try
                        nUpDowSetPoint1.Value = CDec(lsngValue)
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                        lblnOk = False
                    End Try
                End If
                nUpDowSetPoint1.Value = Math.Round(nUpDowSetPoint1.Value, fintPDecimal)
            Else
                nUpDowSetPoint1.Value = 0
                lblnOk = False
            End If

            ' Passa para os controles a entrada de Freqência
            'FMNIN
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'FMNIN' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                ' Unlike the fields above, the frequency and filter values get no 16-bit decoding
                ' and no rounding. A missing value throws, so the outer Catch skips every later
                ' step, including the grid and retransmission refresh, and the method returns
                ' False.
                nUDEntradaFreqMin.Value = CDec(lsngValue)
            Else
                nUDEntradaFreqMin.Value = 0
                Throw New Exception("An exception has occurred.")
            End If

            'FMXIN
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'FMXIN' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                nUDEntradaFreqMax.Value = CDec(lsngValue)
            Else
                nUDEntradaFreqMax.Value = 0
                Throw New Exception("An exception has occurred.")

            End If

            'A entrada de frequência máxima é habilitada se o tipo de sensor for igual a 16
            If (cmbTipoSensor.SelectedIndex = 16) Then    'on off
                ' This repeats the rule in the sensor-type handler, because that handler does not
                ' run when the loaded index equals the current one.
                gbFreqMax.Enabled = True
            Else
                gbFreqMax.Enabled = False
            End If

            'FLTIN
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'FLTIN' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                nUDFiltroEntrada.Value = CDec(lsngValue)
            Else
                nUDFiltroEntrada.Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            'UNTMP

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'UNTMP' ;"
            lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            If lsngValue <> -1 Then
                ' 0 means Celsius, 1 Fahrenheit, and any other value Kelvin. The save path writes
                ' 2 for Kelvin.
                If lsngValue = 0 Then
                    optTempC.Checked = True
                ElseIf lsngValue = 1 Then
                    optTempF.Checked = True
                Else
                    optTempK.Checked = True
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If

            'IDLIN
            Sub_PopulateGridLin(CSng(nUpDowIndMax.Value), CSng(nUpDowIndMin.Value))


            ' Lê valores de configuração da retansmissão
            SubUpdateCtrlRetrans()



        Catch e As Exception
            ' The error goes only to debug output. The caller sees nothing but the False result.
            Debug.Print("Erro: " & e.Message)
            lblnOk = False
        End Try

        Return lblnOk

    End Function


    ''' <summary>
    ''' Writes each control under its mnemonic. A write counts as successful when
    ''' MDBFunInt_UpdateConfigWUC211 returns more than 0. A failed write does not stop the ones
    ''' after it; it only makes the final result False. There is no Try here, so exceptions reach
    ''' the caller.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_WUC211() As Boolean

        ' Every value passes through this Single before it is written, so Decimal control values
        ' are converted to Single here.
        Dim lstrvalue As Single
        Dim lresult As Integer = 0
        Dim lblnOk As Boolean = True
        Dim lintIDEqui As Integer
        Dim lstrNomeEqui As String

        lstrNomeEqui = ""

        'obtém o ID do equipamento
        'EEQUI
        Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

        'TYPIN
        lstrvalue = cmbTipoSensor.SelectedIndex
        lresult = MDBFunInt_UpdateConfigWUC211("TYPIN", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'ENGDP

        Dim lintPdecimal As Integer
        ' The decimal setting comes from the combo box as it is now, so a change made in this
        ' session applies to the rounding of every scaled field and to the grid and retransmission
        ' saves.
        lintPdecimal = cmbPontoDecimal.SelectedIndex

        lstrvalue = lintPdecimal
        lresult = MDBFunInt_UpdateConfigWUC211("ENGDP", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'OFSIN
        lstrvalue = Math.Round(nUpDowOffSet.Value, lintPdecimal)
        ' This is the inverse of the decoding done on read. For example, -5 becomes 65536 - 5 =
        ' 65531; non-negative values are written unchanged.
        If lstrvalue < 0 Then lstrvalue = 65536 - lstrvalue * -1

        lresult = MDBFunInt_UpdateConfigWUC211("OFSIN", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If


        'ENGHI
        lstrvalue = Math.Round(nUpDowIndMax.Value, lintPdecimal)
        If lstrvalue < 0 Then lstrvalue = 65536 - lstrvalue * -1

        lresult = MDBFunInt_UpdateConfigWUC211("ENGHI", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If


        'ENGLO
        lstrvalue = Math.Round(nUpDowIndMin.Value, lintPdecimal)
        If lstrvalue < 0 Then lstrvalue = 65536 - lstrvalue * -1

        lresult = MDBFunInt_UpdateConfigWUC211("ENGLO", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'BRSEL

        Dim lintTipoBurnOut As Integer
        lintTipoBurnOut = cmbTipoBurnOut.SelectedIndex

        lstrvalue = lintTipoBurnOut
        lresult = MDBFunInt_UpdateConfigWUC211("BRSEL", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'BRUNDER
        lstrvalue = Math.Round(nUpDowBOLow.Value, lintPdecimal)
        If lstrvalue < 0 Then lstrvalue = 65536 - lstrvalue * -1

        lresult = MDBFunInt_UpdateConfigWUC211("BRUNDER", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'BRUPPER
        lstrvalue = Math.Round(nUpDowBOHigh.Value, lintPdecimal)
        If lstrvalue < 0 Then lstrvalue = 65536 - lstrvalue * -1

        lresult = MDBFunInt_UpdateConfigWUC211("BRUPPER", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'TPAL1
        Dim lbytTipoAlarme1 As Byte = 0
        Dim lintElevaConf As Integer = 0
        lstrvalue = fcmbCondAlarme(1).SelectedIndex

        ' Checked (1) and Indeterminate (2) are both nonzero and set the relay flag; Unchecked (0)
        ' clears it.
        If CInt(configRele.CheckState) Then
            lintElevaConf = 1
        Else
            lintElevaConf = 0
        End If

        ' Condition index 3 with the relay checked gives 3 Or 16 = 19, which the read path splits
        ' back into its two parts. Only indices 0 to 15 survive the round trip, because the read
        ' masks with &HF.
        lstrvalue = CInt(lstrvalue) Or (lintElevaConf * &H10)

        lresult = MDBFunInt_UpdateConfigWUC211("TPAL1", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'HTAL1
        lstrvalue = Math.Round(nUpDowHisterese1.Value, lintPdecimal)
        If lstrvalue < 0 Then lstrvalue = 65536 - lstrvalue * -1

        lresult = MDBFunInt_UpdateConfigWUC211("HTAL1", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If


        'T1AL1
        lstrvalue = Math.Round(nUpDowA1TEspera1.Value, lintPdecimal)
        If lstrvalue < 0 Then lstrvalue = 65536 - lstrvalue * -1

        lresult = MDBFunInt_UpdateConfigWUC211("T1AL1", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'T2AL1
        lstrvalue = Math.Round(nUpDowA1TEspera2.Value, lintPdecimal)
        If lstrvalue < 0 Then lstrvalue = 65536 - lstrvalue * -1

        lresult = MDBFunInt_UpdateConfigWUC211("T2AL1", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'SPAL1
        lstrvalue = Math.Round(nUpDowSetPoint1.Value, lintPdecimal)
        If lstrvalue < 0 Then lstrvalue = 65536 - lstrvalue * -1

        lresult = MDBFunInt_UpdateConfigWUC211("SPAL1", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'como não existe option nem configuração para o modo de operação 2, ou seja os valores dos modos 1 e 2 são os mesmos, 
        ' então faço SPAL1 = SPAL2
        lresult = MDBFunInt_UpdateConfigWUC211("SPAL2", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'FMXIN
        lstrvalue = nUDEntradaFreqMax.Value
        lresult = MDBFunInt_UpdateConfigWUC211("FMXIN", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'FMNIN
        lstrvalue = nUDEntradaFreqMin.Value
        lresult = MDBFunInt_UpdateConfigWUC211("FMNIN", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        'FLTIN
        lstrvalue = nUDFiltroEntrada.Value
        lresult = MDBFunInt_UpdateConfigWUC211("FLTIN", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If


        'IDLIN
        lblnOk = FunBln_SaveDBGridValueLin(lintPdecimal) And lblnOk

        ' Salva valores da configuração de retransmissão
        lblnOk = FunblnSaveDBCtrlRetrans(lintPdecimal) And lblnOk

        'UNTMP
        If optTempC.Checked = True Then
            lstrvalue = 0
        ElseIf optTempF.Checked = True Then
            lstrvalue = 1
        Else
            lstrvalue = 2
        End If
        ' Same temperature mapping as the read: 0 Celsius, 1 Fahrenheit, 2 Kelvin.
        lresult = MDBFunInt_UpdateConfigWUC211("UNTMP", lstrvalue)
        If lresult > 0 Then
            'ok
        Else
            lblnOk = False
        End If

        If lblnOk = False Then
            Return False
        Else
            Return True
        End If

    End Function


    Private Sub frmWUC211_Config_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lintIDEqui As Integer
        Dim lstrNomeEqui As String

        lstrNomeEqui = ""

        'obtém o ID do equipamento
        'EEQUI
        Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

        ' The window title comes from the equipment name that Sub_GetIDandNomeEqui fills in.
        Me.Text = lstrNomeEqui & " Configuração"

        ReDim gDwlStdModbus(0)

    End Sub

    ''' <summary>
    ''' Builds 20 grid rows from LIN_IN_nn/LIN_OUT_nn pairs. Each value is decoded from the 16-bit
    ''' form and rounded to fintPDecimal, so ENGDP must already have been read. A missing value
    ''' shows as 0.
    ''' </summary>
    Private Sub Sub_PopulateGridLin(ByVal psngIndMax As Single, ByVal psngIndMin As Single)
        Dim lstrSQL As String
        Dim lstrsNameNumIn As String
        Dim lstrsNameNumOut As String
        Dim lintNumItem As Byte

        Dim lsngval As Single
        Dim lsngvalOut As Single
        Dim lintIDEqui As Integer
        Dim lstrNomeEqui As String

        lstrNomeEqui = ""

        'obtém o ID do equipamento
        'EEQUI
        Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

        ' The grid is cleared first, so calling this again replaces the rows instead of appending
        ' to them.
        dgViewLin.Rows.Clear()

        For lintNumItem = 1 To 20

            ' Item numbers are padded to two digits: item 7 becomes LIN_IN_07, item 12 becomes
            ' LIN_IN_12.
            If lintNumItem < 10 Then
                lstrsNameNumIn = "LIN_IN_0" & lintNumItem    'constroi string conforme chamada do banco
            Else
                lstrsNameNumIn = "LIN_IN_" & lintNumItem    'constroi string conforme chamada do banco
            End If

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & lstrsNameNumIn & "' ;"
            lsngval = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lsngval <> -1 Then
                If lsngval > 32768 Then
                    lsngval = -1 * (65536 - lsngval)
                Else
                    Try
                        lsngval = lsngval
                    Catch ex As Exception
                        lsngval = 0
                    End Try
                End If
                lsngval = Math.Round(lsngval, fintPDecimal)
            Else
                lsngval = 0
            End If

            'OUT
            If lintNumItem < 10 Then
                lstrsNameNumOut = "LIN_OUT_0" & lintNumItem   'constroi string conforme chamada do banco
            Else
                lstrsNameNumOut = "LIN_OUT_" & lintNumItem
            End If

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & lstrsNameNumOut & "' ;"
            lsngvalOut = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lsngvalOut <> -1 Then
                If lsngvalOut > 32768 Then
                    lsngvalOut = -1 * (65536 - lsngvalOut)
                Else
                    Try
                        lsngvalOut = lsngvalOut
                    Catch ex As Exception
                        lsngvalOut = 0
                    End Try
                End If
                lsngvalOut = Math.Round(lsngvalOut, fintPDecimal)
            Else
                lsngvalOut = 0
            End If

            Dim lsNew() As String

            ' Each row holds the item number, the input and the output. The array is String, so
            ' the numbers are stored as text formatted for the current culture.
            lsNew = {lintNumItem, lsngval, lsngvalOut}

            dgViewLin.Rows.Add(lsNew)

        Next lintNumItem

        'obtém status do LIN ON/OFF
        lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'LINON' ;"
        lsngval = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

        ' When LINON is missing, the checkbox keeps its current state. Any nonzero value checks
        ' it.
        If lsngval <> -1 Then
            If lsngval = 0 Then
                chkHabilitaLin.Checked = False

            Else
                chkHabilitaLin.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes each grid row back to its LIN_IN/LIN_OUT pair, then writes LINON. Returns False if
    ''' any single write reported failure.
    ''' </summary>
    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) As Boolean
        Dim lstrsNameNumIn As String
        Dim lstrsNameNumOut As String
        Dim lintNumItem As Byte
        Dim lblnok As Boolean = True
        Dim lsngtrab As Single
        Dim lsinVal As Single
        Dim lsngvalOut As Single
        Dim lresult As Integer
        Dim lintIDEqui As Integer
        Dim lstrNomeEqui As String

        lstrNomeEqui = ""

        'obtém o ID do equipamento
        'EEQUI
        Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

        For lintNumItem = 1 To dgViewLin.Rows.Count

            lstrsNameNumIn = ""
            lstrsNameNumOut = ""

            ' The padding depends on the row position, while the number comes from the text in
            ' cell 0. This matches only while the rows keep the 1..N order that
            ' Sub_PopulateGridLin gives them.
            If lintNumItem < 10 Then
                lstrsNameNumIn = CStr("LIN_IN_0" & dgViewLin.Rows(lintNumItem - 1).Cells(0).Value)    'constroi string conforme chamada do banco
                lstrsNameNumOut = CStr("LIN_OUT_0" & dgViewLin.Rows(lintNumItem - 1).Cells(0).Value)    'constroi string conforme chamada do banco
            Else
                lstrsNameNumIn = CStr("LIN_IN_" & dgViewLin.Rows(lintNumItem - 1).Cells(0).Value)    'constroi string conforme chamada do banco
                lstrsNameNumOut = CStr("LIN_OUT_" & dgViewLin.Rows(lintNumItem - 1).Cells(0).Value)    'constroi string conforme chamada do banco
            End If

            ' Cell text is converted to Single here. A non-numeric cell throws, and with no Try
            ' the exception leaves through FunBlnSalvarConfigDB_WUC211.
            lsinVal = dgViewLin.Rows(lintNumItem - 1).Cells(1).Value
            lsngvalOut = dgViewLin.Rows(lintNumItem - 1).Cells(2).Value

            ' Uses the same 16-bit encoding as the scalar fields, for example -20 becomes 65516.
            If lsinVal < 0 Then lsinVal = 65536 - lsinVal * -1
            lresult = MDBFunInt_UpdateConfigWUC211(lstrsNameNumIn, lsinVal)
            If lresult > 0 Then
                'ok
            Else
                lblnok = False
            End If

            If lsngvalOut < 0 Then lsngvalOut = 65536 - lsngvalOut * -1
            lresult = MDBFunInt_UpdateConfigWUC211(lstrsNameNumOut, lsngvalOut)
            If lresult > 0 Then
                'ok
            Else
                lblnok = False
            End If

        Next lintNumItem

        'salva status do LIN ON/OFF 
        If chkHabilitaLin.Checked Then
            ' LINON is saved as 1 when linearization is enabled and 0 when it is not.
            lsngtrab = 1
        Else
            lsngtrab = 0
        End If

        lresult = MDBFunInt_UpdateConfigWUC211("LINON", lsngtrab)

        If lresult > 0 Then
            'ok
        Else
            lblnok = False

        End If

        Return lblnok

    End Function

    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click
        ' The window closes whatever the save returns. Only an exception thrown while saving
        ' prevents Close.
        FunBlnSalvarConfigDB_WUC211()
        Me.Close()
    End Sub

    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Evento de mudança do tipo de sensor
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged

        Dim lsngValue As Integer
        lsngValue = cmbTipoSensor.SelectedIndex

        ' This runs on every index change, including the change made when
        ' FunBlnUpdateControlsWUC211 loads TYPIN.
        Sub_HabilitaIndMinEIndMax()

        'Caso seja selecionada tipo de frequência ON/OFF a entrada de frequência máxima é habilitada
        If lsngValue = 16 Then    'tipo de sensor com frequência ON/OFF ("ON/OFF - 0/Input") 
            gbFreqMax.Enabled = True
        Else
            gbFreqMax.Enabled = False
        End If

        ' The file is flagged as changed only when the new index differs from the business
        ' object's sensor type and a file is open or has been saved. So loading the stored type
        ' does not mark a change.
        If Not (lsngValue = sObjBussinesWUC211.GetTipoSensor) Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If


    End Sub

End Class
