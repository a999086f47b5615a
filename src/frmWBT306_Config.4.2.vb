' Loads one instrument's configuration from the equipment's tables in Trab.mdb into the form's
' controls, and writes the edited values back. On Load the form calls Sub_InicializaWBT306, fills
' the controls through FunBlnUpdateControlsWBT306, then hides the control tab. Both load and save
' ask for the equipment id and name and the firmware version first. The name picks the table names
' "<name>_Config" and "<name>_Modbus", the id (34 or 19) picks which controls a shared mnemonic
' feeds, and the version decides whether SRET is handled. Signed values are kept as 16-bit
' numbers, with 65536 added to negatives, and decimal places come from PDMA, which load keeps in
' fintPDecimal.
Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads each mnemonic in a fixed order and pushes it into its control. A missing or
    ''' out-of-range value among the early mnemonics only sets Rtn to False and applies a default.
    ''' From SPAL2 on, a missing value throws instead, so the outer Catch returns False and every
    ''' control after that point keeps its previous value. PDMA must be read first, because
    ''' fintPDecimal sets the rounding for the values that follow.
    ''' </summary>
    Public Function FunBlnUpdateControlsWBT306() As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim varBote As Byte
        Dim varIntPDecimal As Integer
        Dim strTabela As String
        Dim snCustomFileDefault As Single
        Dim intIsHACCP As Integer
        Dim intIsUSAFDA As Integer
        Dim Rtn As Boolean
        Dim ModBusCMD As Boolean
        Dim intCtrlRSUSB As Boolean
        Dim snValeTemp As Single
        Dim strMnemonico As String
        Dim blnUpdateStatus As Boolean
        Dim nonmeequipamento As String
        Dim idequipamento As Integer

        Try
            Rtn = True
            strTabela = Nothing
            intCtrlRSUSB = False

            Dim VersionNumberMajor As Integer = 0
            Dim VersionNumberMinor As Integer = 0
            Dim VersionNumberRevision As Integer = 0
            idequipamento = 0
            nonmeequipamento = ""


            ' The version numbers are only used later to decide whether the SRET retransmission
            ' value is read for the current equipment id.
            FunGetFirmwareVersion(VersionNumberMajor, VersionNumberMinor, VersionNumberRevision)
            ' idequipamento decides the layout and the id branches below. For an id other than 34
            ' or 19, visibility is left as it is and the id-specific assignments further down are
            ' skipped.
            Sub_GetIDandNomeEqui(idequipamento, nonmeequipamento)


            ' Id 34 hides the second alarm box and the alarm 1 relay selector, and shows the
            ' cleaning groups and the two fixed relay labels.
            If idequipamento = 34 Then

                gbAlarme2.Visible = False
                gbLimp.Visible = True
                gbBrixLimp.Visible = True
                gbTempLimpeza.Visible = True
                cmbAl1Rele.Visible = False
                lblAl1Rele.Visible = False
                lbRele1.Visible = True
                lbRele2.Visible = True

            ElseIf idequipamento = 19 Then

                ' Id 19 is the reverse layout: second alarm and relay selector visible, cleaning
                ' groups hidden.
                gbAlarme2.Visible = True
                gbLimp.Visible = False
                gbBrixLimp.Visible = False
                gbTempLimpeza.Visible = False
                cmbAl1Rele.Visible = True
                lblAl1Rele.Visible = True
                lbRele1.Visible = False
                lbRele2.Visible = False

            End If


            '--------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'PDMA' ;"

            ' The code treats a result of -1 as "value not found". Stored negatives never reach -1
            ' here, since they are kept as 65536-based numbers (for example -1 is stored as
            ' 65535).
            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                ' PDMA is both the combo index and the number of decimal places used by the
                ' Math.Round calls below. For example, PDMA 2 makes an ENGH of 12.347 show as
                ' 12.35.
                cmbPontoDecimal.SelectedIndex = snValeTemp
                fintPDecimal = snValeTemp
            Else
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If
            '-----------------------------------------

            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'OSETMA' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                ' Decodes the 16-bit form. A stored 65526 gives -1 * (65536 - 65526) = -10. Values
                ' up to and including 32768 are taken as positive. The save routine produces 65526
                ' from -10, so the two round-trip.
                If snValeTemp > 32768 Then
                    nUpDowOffSet.Value = -1 * (65536 - snValeTemp)
                Else
                    ' Assigning outside the NumericUpDown's Minimum and Maximum raises an
                    ' exception. Here it is caught, the control falls back to 0 and Rtn turns
                    ' False. The negative branch above has no such guard, so an out-of-range
                    ' negative goes to the outer Catch and ends the whole load with False.
                    Try
                        nUpDowOffSet.Value = snValeTemp
                    Catch ex As Exception
                        Rtn = False
                        nUpDowOffSet.Value = 0
                    End Try

                End If

            Else
                ' A missing offset is not fatal. The control shows 0 and the overall result
                ' becomes False.
                nUpDowOffSet.Value = 0
                Rtn = False
            End If
            '---------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'ENGH' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                If snValeTemp > 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - snValeTemp)
                Else
                    Try
                        nUpDowIndMax.Value = snValeTemp
                    Catch ex As Exception
                        Rtn = False
                        nUpDowIndMax.Value = 0
                    End Try

                End If
                ' Rounds after assignment so the shown value has at most fintPDecimal decimals.
                ' Math.Round on a Decimal rounds a midpoint to even, so 12.345 with two decimals
                ' becomes 12.34.
                nUpDowIndMax.Value = Math.Round(nUpDowIndMax.Value, fintPDecimal)
            Else
                Rtn = False
                ' A missing upper limit defaults to 1000, unlike most other fields, which default
                ' to 0.
                nUpDowIndMax.Value = 1000
            End If
            '-------------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'ENGL' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                If snValeTemp > 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - snValeTemp)
                Else
                    Try
                        nUpDowIndMin.Value = snValeTemp
                    Catch ex As Exception
                        Rtn = False
                        nUpDowIndMin.Value = 0
                    End Try
                End If
                nUpDowIndMin.Value = Math.Round(nUpDowIndMin.Value, fintPDecimal)
            Else
                Rtn = False
                nUpDowIndMin.Value = 0
            End If
            '------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'CAL' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")
            varBote = 0

            If snValeTemp <> -1 Then
                ' CAL packs two alarm conditions into one byte: the low nibble is alarm 1 and the
                ' high nibble is alarm 2. A stored 35 (0x23) gives alarm 1 index 3, and 35 And
                ' &HF0 = 32 gives alarm 2 index 2 after the division below.
                varBote = CByte(CLng(snValeTemp) And &HF)
                fcmbCondAlarme(1).SelectedIndex = varBote
                varBote = CByte(CLng(snValeTemp) And &HF0)
                ' The low nibble is already cleared, so dividing by 16 is exact before the result
                ' goes back into the Byte.
                varBote = varBote / 16
                fcmbCondAlarme(2).SelectedIndex = varBote
            Else
                Rtn = False
                fcmbCondAlarme(1).SelectedIndex = 0
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            '-----------------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'HAL1' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                If snValeTemp > 32768 Then
                    nUpDowHisterese1.Value = -1 * (65536 - snValeTemp)
                Else
                    Try
                        nUpDowHisterese1.Value = snValeTemp
                    Catch ex As Exception
                        Rtn = False
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)
            Else
                Rtn = False
                nUpDowHisterese1.Value = 0
            End If
            '--------------------------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'HAL2' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                If snValeTemp > 32768 Then
                    nUpDowHisterese2.Value = -1 * (65536 - snValeTemp)
                Else
                    Try
                        nUpDowHisterese2.Value = snValeTemp
                    Catch ex As Exception
                        Rtn = False
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
                nUpDowHisterese2.Value = Math.Round(nUpDowHisterese2.Value, fintPDecimal)
            Else
                Rtn = False
                nUpDowHisterese2.Value = 0
            End If
            '-------------------------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'DAL1' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                If snValeTemp > 32768 Then
                    nUpDowTEspera1.Value = -1 * (65536 - snValeTemp)
                Else
                    Try
                        nUpDowTEspera1.Value = snValeTemp
                    Catch ex As Exception
                        nUpDowTEspera1.Value = 0
                        Rtn = False
                    End Try
                End If
                nUpDowTEspera1.Value = Math.Round(nUpDowTEspera1.Value, fintPDecimal)
            Else
                nUpDowTEspera1.Value = 0
                Rtn = False
            End If
            '-----------------------------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'DAL2' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                If snValeTemp > 32768 Then
                    ' DAL2 is shared. Id 19 shows it as the second alarm delay, and id 34 shows it
                    ' as the interval control. For any other id nothing is assigned.
                    If idequipamento = 19 Then
                        nUpDowTEspera2.Value = -1 * (65536 - snValeTemp)
                    ElseIf idequipamento = 34 Then
                        nUpDownIntervalo.Value = -1 * (65536 - snValeTemp)
                    End If
                Else
                    Try
                        If idequipamento = 19 Then
                            nUpDowTEspera2.Value = snValeTemp
                        ElseIf idequipamento = 34 Then
                            nUpDownIntervalo.Value = snValeTemp
                        End If

                    Catch ex As Exception
                        ' The catch cannot tell which control failed, so it resets both the id 19
                        ' and the id 34 controls.
                        nUpDowTEspera2.Value = 0
                        nUpDownIntervalo.Value = 0
                        Rtn = False
                    End Try
                End If
                If idequipamento = 19 Then
                    nUpDowTEspera2.Value = Math.Round(nUpDowTEspera2.Value, fintPDecimal)
                ElseIf idequipamento = 34 Then
                    nUpDownIntervalo.Value = Math.Round(nUpDownIntervalo.Value, fintPDecimal)
                End If
            Else
                nUpDowTEspera2.Value = 0
                nUpDownIntervalo.Value = 0
                Rtn = False
            End If

            '--------------------------------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'SPAL1' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                If snValeTemp > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - snValeTemp)
                Else
                    Try
                        nUpDowSetPoint1.Value = snValeTemp
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                        Rtn = False
                    End Try
                End If
                nUpDowSetPoint1.Value = Math.Round(nUpDowSetPoint1.Value, fintPDecimal)
            Else
                nUpDowSetPoint1.Value = 0
                Rtn = False
            End If
            '-----------------------------------------------------------------

            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'SPAL2' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                If snValeTemp > 32768 Then
                    If idequipamento = 19 Then
                        ' SPAL2 follows the same sharing as DAL2: the second set point for id 19,
                        ' the injection value for id 34.
                        nUpDowSetPoint2.Value = -1 * (65536 - snValeTemp)
                    ElseIf idequipamento = 34 Then
                        nUpDownInjec.Value = -1 * (65536 - snValeTemp)

                    End If
                Else
                    Try
                        If idequipamento = 19 Then
                            nUpDowSetPoint2.Value = snValeTemp
                        ElseIf idequipamento = 34 Then
                            nUpDownInjec.Value = snValeTemp
                        End If

                    Catch ex As Exception
                        nUpDowSetPoint2.Value = 0
                        nUpDownInjec.Value = 0
                        Rtn = False
                    End Try
                End If
                If idequipamento = 19 Then
                    nUpDowSetPoint2.Value = Math.Round(nUpDowSetPoint2.Value, fintPDecimal)
                ElseIf idequipamento = 34 Then
                    nUpDownInjec.Value = Math.Round(nUpDownInjec.Value, fintPDecimal)
                End If
            Else
                nUpDowSetPoint2.Value = 0
                nUpDownInjec.Value = 0
                ' From here on a missing mnemonic throws instead of setting Rtn. The outer Catch
                ' then returns False, and the remaining fields, the linearization grid and the
                ' retransmission controls are not refreshed.
                Throw New Exception("An exception has occurred.")
            End If
            '----------------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'CTRLA' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            Dim varVarAlarm1 As Integer = 0
            Dim varAutoMan As Integer = 0


            If snValeTemp <> -1 Then
                Try
                    If idequipamento = 19 Then

                        ' CTRLA keeps alarm 1's variable in the low nibble and a second selector
                        ' in the next nibble. For id 19 that selector is the variable of alarm 2,
                        ' and for id 34 it is the auto/manual mode. A stored 18 (0x12) gives index
                        ' 2, then Math.Floor(18 / 16) = 1 gives index 1.
                        varVarAlarm1 = CInt(CLng(snValeTemp) And &HF)
                        cmbVarAlarm1.SelectedIndex = varVarAlarm1
                        snValeTemp = Math.Floor(snValeTemp / 16)

                        varAutoMan = CInt(CLng(snValeTemp) And &HF)
                        cmbVarAlarm2.SelectedIndex = varAutoMan
                    ElseIf idequipamento = 34 Then
                        varVarAlarm1 = CInt(CLng(snValeTemp) And &HF)
                        cmbVarAlarm1.SelectedIndex = varVarAlarm1
                        snValeTemp = Math.Floor(snValeTemp / 16)

                        varAutoMan = CInt(CLng(snValeTemp) And &HF)
                        cmbAutoManual.SelectedIndex = varAutoMan
                    End If
                Catch ex As Exception
                    ' A SelectedIndex beyond a combo's item count raises an exception. All three
                    ' combos then go to index 0, and Rtn is left as it was.
                    cmbVarAlarm1.SelectedIndex = 0
                    cmbVarAlarm2.SelectedIndex = 0
                    cmbAutoManual.SelectedIndex = 0
                End Try
            Else
                cmbVarAlarm1.SelectedIndex = 0
                cmbVarAlarm2.SelectedIndex = 0
                cmbAutoManual.SelectedIndex = 0
            End If

            ' TMDESC exists only for id 34. It is assigned as stored, without the 16-bit decoding
            ' or the rounding used for the alarm fields.
            If idequipamento = 34 Then
                strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'TMDESC' ;"
                snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")
                If snValeTemp <> -1 Then
                    nUpDownTempDescongelar.Value = snValeTemp
                Else
                    nUpDownTempDescongelar.Value = 0
                    Throw New Exception("An exception has occurred.")
                End If
            End If


            '-----------------------------------------------------------
            'RETRANSMISSÃO
            'modbus
            If idequipamento = 34 Then

                ' Id 34 needs firmware 1.1 or newer for SRET. Id 19 (below) accepts 1.0.24 and
                ' newer, so firmware 1.0.30 reads SRET for id 19 but not for id 34.
                If VersionNumberMajor > 1 Or (VersionNumberMajor = 1 And VersionNumberMinor >= 1) Then
                    strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Modbus] WHERE Mnemonico = 'SRET' ;"

                    snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

                    If snValeTemp <> -1 Then
                        trbRetVal.Value = snValeTemp
                        lblRetVal.Text = snValeTemp.ToString & " " & "%"
                        ' Centres the percentage label horizontally under the track bar, 48 pixels
                        ' below the bar's top edge.
                        lblRetVal.Location = New Point(trbRetVal.Location.X + (trbRetVal.Size.Width / 2) - (lblRetVal.Size.Width / 2), trbRetVal.Location.Y + 48)
                    Else
                        trbRetVal.Value = 0
                        Throw New Exception("An exception has occurred.")
                    End If
                End If
            ElseIf idequipamento = 19 Then
                If (VersionNumberMajor > 1 Or (VersionNumberMajor = 1 And VersionNumberMinor > 0) Or (VersionNumberMajor = 1 And VersionNumberMinor = 0 And VersionNumberRevision >= 24)) Then
                    'modbus
                    strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Modbus] WHERE Mnemonico = 'SRET' ;"

                    snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

                    If snValeTemp <> -1 Then
                        trbRetVal.Value = snValeTemp
                    Else
                        trbRetVal.Value = 0
                        Throw New Exception("An exception has occurred.")
                    End If
                    '-----------------
                End If
            End If

            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'CTRL' ;"

            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            ' Bit 0 of CTRL set means the XS option is disabled, and bit 1 set means linearization
            ' is enabled. A stored 2 selects "XS enabled" and "linearization enabled".
            If snValeTemp <> -1 Then
                varBote = CByte(CLng(snValeTemp) And &H1)
                If varBote = 0 Then
                    optCtlrXSHabilita.Checked = True
                Else
                    optCtrlXSDesabi.Checked = True
                End If

                varBote = CByte(CLng(snValeTemp) And &H2)
                If varBote = 0 Then
                    optCtrlLinDesabi.Checked = True
                Else
                    optCtrlLinHabilita.Checked = True
                End If

            Else
                ' Unchecks two of the options before throwing, so the outer Catch returns False.
                optCtrlLinDesabi.Checked = False
                optCtlrXSHabilita.Checked = False
                Throw New Exception("An exception has occurred.")
            End If

            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'TMASS' ;"
            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                ' A TMASS of 0 selects option A. Any other stored value selects the "others"
                ' option.
                If snValeTemp = 0 Then
                    optMassaA.Checked = True
                    optMassaOutros.Checked = False
                Else
                    optMassaA.Checked = False
                    optMassaOutros.Checked = True
                End If
            Else
                optMassaA.Checked = False
                Throw New Exception("An exception has occurred.")
            End If
            '----------------------------------------------------
            'CONVERSAO MASSA
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'MXS' ;"
            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                ' MXS, DA1, DA2, DA4, FILD and ERRD are assigned as stored, with no 16-bit
                ' decoding and no rounding. A value outside a control's range throws and ends the
                ' load with False.
                nDUMetaXs.Value = snValeTemp
            Else
                nDUMetaXs.Value = 0
                Throw New Exception("An exception has occurred.")
            End If
            '-----------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'DA1' ;"
            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                nDUDA1.Value = snValeTemp
            Else
                nDUDA1.Value = 0
                Throw New Exception("An exception has occurred.")
            End If
            '-----------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'DA2' ;"
            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                nDUDA2.Value = snValeTemp
            Else
                nDUDA2.Value = 0
                Throw New Exception("An exception has occurred.")
            End If
            '------------------------------------------
            strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'DA4' ;"
            snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

            If snValeTemp <> -1 Then
                nDUDA4.Value = snValeTemp
            Else
                nDUDA4.Value = 0
                Throw New Exception("An exception has occurred.")
            End If
            '------------------------------------------------------
            'FILTRO DEFAULT
            With nDUFiltroDefa
                strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'FILD' ;"
                snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

                If snValeTemp <> -1 Then
                    .Value = snValeTemp
                Else
                    .Value = 0
                    Throw New Exception("An exception has occurred.")
                End If
            End With
            '-----------------------------------
            'ERRO DEFAULT
            With nDUErroDefa
                strMnemonico = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'ERRD' ;"
                snValeTemp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strMnemonico, "Mnemonico")

                If snValeTemp <> -1 Then
                    .Value = snValeTemp
                Else
                    .Value = 0
                    Throw New Exception("An exception has occurred.")
                End If
            End With
            '------------------------------------------
            'DEFINIÇÃO LINERIZAÇÃO
            Sub_PopulateGridLin()
            ' Reached only when nothing above threw. Rtn is then False if any early field used a
            ' default or was out of range.
            SubUpdateCtrlRetrans()
            Return Rtn

        Catch ex As Exception
            ' Every thrown exception ends here, including the deliberate ones for missing
            ' mnemonics.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Mirror of the load routine: each control's value goes through MDBFunInt_UpdateConfigWBT306
    ''' under its mnemonic, with negatives stored as 65536 plus the value. The results of the
    ''' individual update calls are not checked. The return value reflects only
    ''' FunblnSaveDBCtrlRetrans.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_WBT306() As Boolean
        Dim snValue As Single
        Dim i As Integer
        Dim j As Integer
        Dim varBote As Byte
        Dim varPonDecimal As Integer
        Dim snCustomFileDefault As Single
        Dim intIsHACCP As Integer
        Dim intIsUSAFDA As Integer
        Dim intCtrlRSUSB As Boolean
        Dim nonmeequipamento As String
        Dim idequipamento As Integer
        Dim VersionNumberMajor As Integer = 0
        Dim VersionNumberMinor As Integer = 0
        Dim VersionNumberRevision As Integer = 0
        snValue = 0
        idequipamento = 0
        nonmeequipamento = ""

        'leitura da versão do firmware
        Sub_GetIDandNomeEqui(idequipamento, nonmeequipamento)
        FunGetFirmwareVersion(VersionNumberMajor, VersionNumberMinor, VersionNumberRevision)

        ' The decimal places come from the combo's current selection, not from fintPDecimal. A
        ' PDMA change made in this session therefore already applies to the rounding of the values
        ' below.
        varPonDecimal = cmbPontoDecimal.SelectedIndex
        snValue = varPonDecimal
        Call MDBFunInt_UpdateConfigWBT306("PDMA", snValue)

        ' Encodes a negative as its 16-bit counterpart. For -10, 65536 - (-10 * -1) = 65526, which
        ' the load routine decodes back to -10.
        snValue = Math.Round(nUpDowOffSet.Value, varPonDecimal)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("OSETMA", snValue)

        snValue = Math.Round(nUpDowIndMax.Value, varPonDecimal)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("ENGH", snValue)

        snValue = Math.Round(nUpDowIndMin.Value, varPonDecimal)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("ENGL", snValue)

        varBote = 0
        ' Packs the two alarm conditions as low and high nibble. Index 3 and index 2 give 3 Or (2
        ' * 16) = 35, the same byte the load routine splits. Each index must stay below 16 to fit
        ' its nibble.
        snValue = fcmbCondAlarme(1).SelectedIndex
        varBote = fcmbCondAlarme(2).SelectedIndex
        varBote = varBote * 16
        snValue = snValue Or CInt(varBote)
        Call MDBFunInt_UpdateConfigWBT306("CAL", snValue)


        snValue = Math.Round(nUpDowHisterese1.Value, varPonDecimal)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("HAL1", snValue)

        snValue = Math.Round(nUpDowHisterese2.Value, varPonDecimal)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("HAL2", snValue)

        snValue = Math.Round(nUpDowTEspera1.Value, varPonDecimal)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("DAL1", snValue)


        snValue = Math.Round(nUpDowSetPoint1.Value, varPonDecimal)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("SPAL1", snValue)

        Dim varVarAlarm1 As Integer = 0
        Dim varVarAlarm2 As Integer = 0
        Dim varRele1 As Integer = 0
        Dim varRele2 As Integer = 0
        Dim varRele3 As Integer = 0

        ' Only ids 34 and 19 write DAL2, SPAL2, CTRLA, MASRL and SRET. For any other id these
        ' mnemonics are left unchanged in the database.
        If idequipamento = 34 Then
            snValue = Math.Round(nUpDownIntervalo.Value, varPonDecimal)
            If snValue < 0 Then
                snValue = 65536 - (snValue * -1)
            End If
            Call MDBFunInt_UpdateConfigWBT306("DAL2", snValue)

            snValue = Math.Round(nUpDownInjec.Value, varPonDecimal)
            If snValue < 0 Then
                snValue = 65536 - (snValue * -1)
            End If
            Call MDBFunInt_UpdateConfigWBT306("SPAL2", snValue)

            ' For id 34 the high nibble of CTRLA comes from the auto/manual combo, matching how
            ' the load routine splits it.
            varVarAlarm1 = cmbVarAlarm1.SelectedIndex
            varVarAlarm2 = cmbAutoManual.SelectedIndex
            snValue = varVarAlarm2 * 16
            snValue = snValue Or varVarAlarm1

            Call MDBFunInt_UpdateConfigWBT306("CTRLA", snValue)

            ' TMDESC is rounded and encoded on save, while the load routine assigns it as stored.
            snValue = Math.Round(nUpDownTempDescongelar.Value, varPonDecimal)
            If snValue < 0 Then
                snValue = 65536 - (snValue * -1)
            End If
            Call MDBFunInt_UpdateConfigWBT306("TMDESC", snValue)

            ' For id 34 the relays are fixed. Multiplication binds tighter than Or, so MASRL = 1
            ' Or (2 * 4) Or 0 Or 0 = 9. Relay fields sit at bits 0, 2 and 4, and bit 6 holds the
            ' valve classification.
            varRele1 = 1
            varRele2 = 2
            snValue = varRele1 Or varRele2 * 4 Or varRele3 * 16 Or 0 * 64  'Classificação da válvula (0 - global / 1 - Relé programável)
            Call MDBFunInt_UpdateConfigWBT306("MASRL", snValue)

            If VersionNumberMajor > 1 Or (VersionNumberMajor = 1 And VersionNumberMinor >= 1) Then
                ' Uses the same firmware gate as the load routine, so SRET is written only when it
                ' could have been read.
                snValue = trbRetVal.Value
                Call MDBFunInt_UpdateConfigWBT306("SRET", snValue)
            End If

        ElseIf idequipamento = 19 Then
            '------------
            snValue = Math.Round(nUpDowTEspera2.Value, varPonDecimal)
            If snValue < 0 Then
                snValue = 65536 - (snValue * -1)
            End If
            Call MDBFunInt_UpdateConfigWBT306("DAL2", snValue)


            snValue = Math.Round(nUpDowSetPoint2.Value, varPonDecimal)
            If snValue < 0 Then
                snValue = 65536 - (snValue * -1)
            End If
            Call MDBFunInt_UpdateConfigWBT306("SPAL2", snValue)

            varVarAlarm1 = cmbVarAlarm1.SelectedIndex
            varVarAlarm2 = cmbVarAlarm2.SelectedIndex
            varVarAlarm2 = varVarAlarm2 * 16
            snValue = varVarAlarm1 Or varVarAlarm2
            Call MDBFunInt_UpdateConfigWBT306("CTRLA", snValue)

            varRele1 = cmbAl1Rele.SelectedIndex
            varRele2 = cmbAl2Rele.SelectedIndex
            varRele3 = 0
            ' For id 19 the first two relays come from the combos. Relay indices 2 and 1 give 2 Or
            ' 4 = 6.
            snValue = varRele1 Or varRele2 * 4 Or varRele3 * 16 Or 0 * 64  'Classificação da válvula (0 - global / 1 - Relé programável)
            Call MDBFunInt_UpdateConfigWBT306("MASRL", snValue)

            ' Same firmware gate as the id 19 SRET read: 1.0.24 or newer.
            If VersionNumberMajor > 1 Or (VersionNumberMajor = 1 And VersionNumberMinor > 0) Or (VersionNumberMajor = 1 And VersionNumberMinor = 0 And VersionNumberRevision >= 24) Then
                'modbus
                snValue = trbRetVal.Value
                Call MDBFunInt_UpdateConfigWBT306("SRET", snValue)
            End If
        End If

        '----------------------------
        'controle
        Dim strTabela As String
        ' Bit 0 of CTRL is not edited on this form. It is read back from the database so that the
        ' stored XS setting is kept. If the read returns -1, varVarAlarm1 still holds whatever the
        ' CTRLA step above left in it (0 for ids other than 34 and 19).
        strTabela = "SELECT * FROM [" & nonmeequipamento & "_Config] WHERE Mnemonico = 'CTRL' ;"

        snValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strTabela, "Mnemonico")
        If snValue <> -1 Then
            If (CLng(snValue) And &H1) = 0 Then
                varVarAlarm1 = 0
            Else
                varVarAlarm1 = 1
            End If
        End If

        If optCtrlLinHabilita.Checked = True Then
            varVarAlarm2 = 1
        Else
            varVarAlarm2 = 0
        End If
        ' Only bit 1 comes from the form. A stored bit 0 of 1 with linearization enabled gives 1
        ' Or 2 = 3.
        varVarAlarm2 = varVarAlarm2 * 2

        snValue = varVarAlarm1 Or varVarAlarm2

        Call MDBFunInt_UpdateConfigWBT306("CTRL", snValue)

        ' Stored as 0 for option A and 1 for anything else. The load routine treats every non-zero
        ' value as "others".
        If optMassaA.Checked = True Then
            snValue = 0
        Else
            snValue = 1
        End If

        Call MDBFunInt_UpdateConfigWBT306("TMASS", snValue)


        ' These fields are encoded for negatives but, unlike the alarm fields, are not rounded to
        ' the PDMA decimal places.
        snValue = CSng(nDUMetaXs.Value)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("MXS", snValue)


        snValue = CSng(nDUDA1.Value)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("DA1", snValue)

        snValue = CSng(nDUDA2.Value)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("DA2", snValue)

        snValue = CSng(nDUDA4.Value)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("DA4", snValue)


        snValue = CSng(nDUFiltroDefa.Value)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("FILD", snValue)


        snValue = CSng(nDUErroDefa.Value)
        If snValue < 0 Then
            snValue = 65536 - (snValue * -1)
        End If
        Call MDBFunInt_UpdateConfigWBT306("ERRD", snValue)


        ' The grid save receives the same decimal places as the fields above. Its result is not
        ' used.
        FunBln_SaveDBGridValueLin(varPonDecimal)

        Dim intBlnSave As Boolean
        intBlnSave = FunblnSaveDBCtrlRetrans(varPonDecimal)
        ' Flags the main form as changed only when a file is open or has been saved, so unsaved
        ' data gets marked as modified.
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        ' The overall result is that of the retransmission save alone.
        If intBlnSave = False Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Resets gDwlStdModbus to a one-element array before initialising and filling the controls.
    ''' The fill's Boolean result is ignored. The control tab is removed after filling, so its
    ''' controls are still loaded even though they are never shown.
    ''' </summary>
    Private Sub frmWBT306_Config_Load_1(sender As Object, e As EventArgs) Handles MyBase.Load
        ReDim gDwlStdModbus(0)
        Sub_InicializaWBT306()
        FunBlnUpdateControlsWBT306()
        tabWBT306.TabPages.Remove(tabControle)

    End Sub
    ''' <summary>
    ''' Shows or hides the XS context menu items by their item names. A name not present in Items
    ''' would make the lookup return Nothing and the property access fail.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUpXS(ByVal pblnControl As Boolean)
        'pblnControl = True, Habilita as opções do menu
        'pblnControl = False, desabilita as opções do menu

        'XSCALE 1
        MnuWBT306_AddLineXS.Items("MnuAddLineDownXS").Visible = pblnControl
        MnuWBT306_AddLineXS.Items("MnuAddValorXS").Visible = pblnControl
        MnuWBT306_AddLineXS.Items("MnuDelLineXS").Visible = pblnControl
        MnuWBT306_AddLineXS.Items("MnuOrdenarCrescenteLIN_XS").Visible = pblnControl


    End Sub
    ''' <summary>
    ''' The RS context menu has a single item to toggle, looked up by name in the same way as the XS
    ''' menu.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUpRS(ByVal pblnControl As Boolean)
        'pblnControl = True, Habilita as opções do menu
        'pblnControl = False, desabilita as opções do menu

        MnuWBT306_AddLineRS.Items("MnuAddLineDownRS").Visible = pblnControl

    End Sub

End Class
