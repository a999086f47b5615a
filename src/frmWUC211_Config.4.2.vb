' Loads and saves the retransmission settings of a device configuration form. The constructor
' binds designer controls into shared module arrays, then runs Sub_InicializaWUC211 to fill the
' combo lists from Trab.mdb and Constante.mdb, then runs FunBlnUpdateControlsWUC211.
' SubUpdateCtrlRetrans reads the stored settings by mnemonic from the equipment's _Config table
' into the controls. FunblnSaveDBCtrlRetrans writes them back under the same mnemonics, so the two
' methods must agree on key names, the packed range/reference code and the 16-bit encoding of
' negative numbers. A second retransmission channel is handled only when the equipment id is 25.
Imports Garravel.Mod_WUC211

Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Array of 21 LinAux slots, indices 0 to 20, allocated when the form is built.
    ''' </summary>
    Private fdgvAuxLin(20) As LinAux

    ''' <summary>
    ''' Order matters here: designer controls exist only after InitializeComponent, the shared
    ''' arrays must point at them before loading, and the combo lists must be filled before any
    ''' value is selected in them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Makes the form an MDI child of the frmMain default instance, which is shown so the child
        ' has a visible container.
        MdiParent = frmMain
        frmMain.Show()

        ' Slot 1 of each module-level array is bound to this form's single set of alarm controls.
        ' Sub_InicializaWUC211 fills fcmbCondAlarme(1) through this reference, so this binding
        ' must happen before that call.
        fcmbCondAlarme(1) = cmbAlarme1
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowTEspera(1) = nUpDowA1TEspera1
        fUpDowSetPoint(1) = nUpDowSetPoint1

        ' Fills the combo lists before anything is selected in them. A load failure is shown in a
        ' message box, and construction still continues.
        Sub_InicializaWUC211()

        FunBlnUpdateControlsWUC211()

    End Sub

    ''' <summary>
    ''' Returns True only if every write succeeds. A write returning zero or less marks failure, but
    ''' the remaining writes still run. An exception skips the rest and returns False. pintPDecimal
    ''' is the number of decimal places that Math.Round keeps on each numeric value.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean

        Dim lintEqId As Integer = 0
        Dim lstrEquip As String = ""
        ' Only the equipment id is used here; it decides whether channel 2 is also saved.
        Sub_GetIDandNomeEqui(lintEqId, lstrEquip)
        FunblnSaveDBCtrlRetrans = True
        Dim lflValue As Single = 0
        Dim lblnErrOnSave As Boolean = False


        Try
            '==================Inserção dos valores de retransmissão=========================================================
            If (cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 0) Then
                lflValue = 0
            ElseIf (cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 1) Then
                lflValue = 1
            ElseIf (cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 0) Then
                lflValue = 2
            ElseIf (cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 1) Then
                lflValue = 3
            End If

            ' Each setting is written under its mnemonic key; SubUpdateCtrlRetrans reads the same
            ' key back.
            If (MDBFunInt_UpdateConfigWUC211("RTTYP1", lflValue) <= 0) Then lblnErrOnSave = True
            ' Rounds the control's Decimal value to pintPDecimal places before narrowing to
            ' Single. For example, 12.346 with 2 places becomes 12.35.
            lflValue = CSng(Math.Round(nUpDwnLHigh1.Value, pintPDecimal))
            If lflValue < 0 Then
                ' Negative values are stored as their 16-bit two's-complement equivalent, 65536
                ' minus the magnitude. For example, -5 becomes 65535 + 1 - 5 = 65531.
                ' SubUpdateCtrlRetrans reverses this when bit 15 of the stored value is set.
                lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
            End If

            If (MDBFunInt_UpdateConfigWUC211("RTMAX1", lflValue) <= 0) Then lblnErrOnSave = True
            ' The lower retransmission limit is rounded and encoded exactly like the upper one.
            lflValue = CSng(Math.Round(nUpDwnLLow1.Value, pintPDecimal))
            If lflValue < 0 Then
                lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
            End If

            If (MDBFunInt_UpdateConfigWUC211("RTMIN1", lflValue) <= 0) Then lblnErrOnSave = True

            ' The low and high values of the first channel's BUR1 pair go through the same
            ' rounding and negative encoding.
            lflValue = CSng(Math.Round(nUpDwnVSeg1Low.Value, pintPDecimal))
            If lflValue < 0 Then
                lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
            End If
            If (MDBFunInt_UpdateConfigWUC211("BUR1V_LO", lflValue) <= 0) Then lblnErrOnSave = True


            lflValue = CSng(Math.Round(nUpDwnVSeg1High.Value, pintPDecimal))
            If lflValue < 0 Then
                lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
            End If
            If (MDBFunInt_UpdateConfigWUC211("BUR1V_HI", lflValue) <= 0) Then lblnErrOnSave = True

            ' Stored as 1 when checked and 0 otherwise. The loader ticks the box only for an exact
            ' 1.
            If chkHabVS1.Checked Then
                lflValue = 1
            Else
                lflValue = 0
            End If
            If (MDBFunInt_UpdateConfigWUC211("BUR1SEL", lflValue) <= 0) Then lblnErrOnSave = True

            ' The zero and span adjustments of the first output are saved with the same rounding
            ' and encoding.
            lflValue = CSng(Math.Round(nUpDwnZero1.Value, pintPDecimal))
            If lflValue < 0 Then
                lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
            End If

            If (MDBFunInt_UpdateConfigWUC211("OUTZRADJ1", lflValue) <= 0) Then lblnErrOnSave = True

            lflValue = CSng(Math.Round(nUpDwnSpan1.Value, pintPDecimal))
            If lflValue < 0 Then
                lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
            End If
            If (MDBFunInt_UpdateConfigWUC211("OUTSPADJ1", lflValue) <= 0) Then lblnErrOnSave = True

            lflValue = CSng(Math.Round(nUpDwnVSeg1Low.Value, pintPDecimal))


            ' The second channel is saved only for equipment id 25. This matches the condition
            ' used when loading it and when showing gbTipoRetransmissao2.
            If lintEqId = 25 Then
                ' Reset so that a channel-2 selection matching no branch writes 0, instead of
                ' reusing the last channel-1 value still held in lflValue.
                lflValue = 0
                If (cmbTRFaixa2.SelectedIndex = 0 And cmbTRReferencia2.SelectedIndex = 0) Then
                    lflValue = 0
                ElseIf (cmbTRFaixa2.SelectedIndex = 0 And cmbTRReferencia2.SelectedIndex = 1) Then
                    lflValue = 1
                ElseIf (cmbTRFaixa2.SelectedIndex = 1 And cmbTRReferencia2.SelectedIndex = 0) Then
                    lflValue = 2
                ElseIf (cmbTRFaixa2.SelectedIndex = 1 And cmbTRReferencia2.SelectedIndex = 1) Then
                    lflValue = 3
                End If

                If (MDBFunInt_UpdateConfigWUC211("RTTYP2", lflValue) <= 0) Then lblnErrOnSave = True
                ' Channel-2 limits, BUR2 values and adjustments mirror the channel-1 sequence,
                ' using the suffix-2 mnemonics.
                lflValue = CSng(Math.Round(nUpDwnLHigh2.Value, pintPDecimal))
                If lflValue < 0 Then
                    lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
                End If

                If (MDBFunInt_UpdateConfigWUC211("RTMAX2", lflValue) <= 0) Then lblnErrOnSave = True
                lflValue = CSng(Math.Round(nUpDwnLLow2.Value, pintPDecimal))
                If lflValue < 0 Then
                    lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
                End If

                If (MDBFunInt_UpdateConfigWUC211("RTMIN2", lflValue) <= 0) Then lblnErrOnSave = True

                lflValue = CSng(Math.Round(nUpDwnVSeg2Low.Value, pintPDecimal))
                If lflValue < 0 Then
                    lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
                End If
                If (MDBFunInt_UpdateConfigWUC211("BUR2V_LO", lflValue) <= 0) Then lblnErrOnSave = True

                lflValue = CSng(Math.Round(nUpDwnVSeg2High.Value, pintPDecimal))
                If lflValue < 0 Then
                    lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
                End If
                If (MDBFunInt_UpdateConfigWUC211("BUR2V_HI", lflValue) <= 0) Then lblnErrOnSave = True

                If chkHabVS2.Checked Then
                    lflValue = 1
                Else
                    lflValue = 0
                End If
                If (MDBFunInt_UpdateConfigWUC211("BUR2SEL", lflValue) <= 0) Then lblnErrOnSave = True

                lflValue = CSng(Math.Round(nUpDwnZero2.Value, pintPDecimal))
                If lflValue < 0 Then
                    lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
                End If
                If (MDBFunInt_UpdateConfigWUC211("OUTZRADJ2", lflValue) <= 0) Then lblnErrOnSave = True

                lflValue = CSng(Math.Round(nUpDwnSpan2.Value, pintPDecimal))
                If lflValue < 0 Then
                    lflValue = System.UInt16.MaxValue + 1 - lflValue * -1
                End If
                If (MDBFunInt_UpdateConfigWUC211("OUTSPADJ2", lflValue) <= 0) Then lblnErrOnSave = True


                lflValue = CSng(Math.Round(nUpDwnVSeg2Low.Value, pintPDecimal))
            End If

            ' Failures recorded along the way only take effect here, after every write has been
            ' attempted.
            If lblnErrOnSave Then FunblnSaveDBCtrlRetrans = False
        Catch ex As Exception
            ' An exception, for example from a write call, returns False. Settings written before
            ' the exception stay written.
            FunblnSaveDBCtrlRetrans = False
        End Try


    End Function

    ''' <summary>
    ''' Reads each setting by mnemonic from Trab.mdb and pushes it into its control. A result of -1
    ''' leaves that control unchanged. Any exception is swallowed, including one from setting a
    ''' NumericUpDown value outside its Minimum..Maximum, and the remaining reads are skipped. The
    ''' combo lists must already be filled by Sub_InicializaWUC211, because SelectedIndex must point
    ''' to an existing item.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()

        Try
            Dim lintEqId As Integer = 0
            Dim lstrEquip As String = ""
            ' Only the equipment name is needed for the table name; the id gates the channel-2
            ' block.
            Sub_GetIDandNomeEqui(lintEqId, lstrEquip)

            Dim lsglTmp As Single

            ' The table name is the equipment name followed by _Config, bracketed so that unusual
            ' characters in the name are accepted.
            Dim sql As String = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'RTTYP1' ;"

            lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

            If (lsglTmp <> -1) Then

                ' Decodes the code written by FunblnSaveDBCtrlRetrans. Codes 0 and 1 select range
                ' 0, codes 2 and 3 select range 1, and odd codes select reference 1. Any other
                ' value leaves both combos as they were.
                If (lsglTmp = 0) Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf (lsglTmp = 1) Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 1
                ElseIf (lsglTmp = 2) Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf (lsglTmp = 3) Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 1
                End If

            End If

            '========================================================================
            Dim lintTemp As Integer = 0
            sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'RTMAX1' ;"
            ' Reset to the not-found value before each read, so a stale result is never applied.
            lsglTmp = -1
            lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

            If (lsglTmp) <> -1 Then
                ' The clamp limits only the integer used for the sign test. The value shown is
                ' still computed from the unclamped Single.
                If (lsglTmp > System.UInt16.MaxValue) Then
                    lintTemp = System.UInt16.MaxValue
                Else
                    ' Assigning a Single to an Integer rounds it, so 65534.5 becomes 65534 for the
                    ' bit test.
                    lintTemp = lsglTmp
                End If

                ' UInt16.MaxValue Xor Int16.MaxValue is 65535 Xor 32767 = 32768, which is bit 15.
                ' When that bit is set, the stored number is treated as a two's-complement
                ' negative. For example, 65531 gives -(65536 - 65531) = -5. A stored 300 has the
                ' bit clear and is shown as 300.
                If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                    nUpDwnLHigh1.Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                Else
                    nUpDwnLHigh1.Value = lsglTmp
                End If
            End If


            '========================================================================
            sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'RTMIN1' ;"
            ' The lower retransmission limit of channel 1 is decoded the same way as the upper
            ' one.
            With nUpDwnLLow1
                lintTemp = 0
                sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'RTMIN1' ;"
                lsglTmp = -1
                lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                If (lsglTmp) <> -1 Then
                    If (lsglTmp > System.UInt16.MaxValue) Then
                        lintTemp = System.UInt16.MaxValue
                    Else
                        lintTemp = lsglTmp
                    End If

                    If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                        .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                    Else
                        .Value = lsglTmp
                    End If
                End If

            End With

            '========================================================================
            With nUpDwnVSeg1Low
                lintTemp = 0
                ' The first channel's BUR1 low value is decoded with the same bit-15 rule.
                sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'BUR1V_LO' ;"
                lsglTmp = -1
                lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                If (lsglTmp) <> -1 Then
                    If (lsglTmp > System.UInt16.MaxValue) Then
                        lintTemp = System.UInt16.MaxValue
                    Else
                        lintTemp = lsglTmp
                    End If

                    If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                        .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                    Else
                        .Value = lsglTmp
                    End If
                End If

            End With

            '========================================================================
            With nUpDwnVSeg1High
                lintTemp = 0
                ' The first channel's BUR1 high value is decoded with the same bit-15 rule.
                sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'BUR1V_HI' ;"
                lsglTmp = -1
                lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                If (lsglTmp) <> -1 Then
                    If (lsglTmp > System.UInt16.MaxValue) Then
                        lintTemp = System.UInt16.MaxValue
                    Else
                        lintTemp = lsglTmp
                    End If

                    If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                        .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                    Else
                        .Value = lsglTmp
                    End If
                End If

            End With
            '========================================================================

            With chkHabVS1
                ' An exact 1 checks the box. Any other stored value apart from -1 clears it.
                sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'BUR1SEL' ;"
                lsglTmp = -1
                lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                If (lsglTmp) <> -1 Then
                    If (lsglTmp = 1) Then
                        .Checked = True
                    Else
                        .Checked = False

                    End If
                End If
            End With

            '========================================================================
            With nUpDwnZero1
                lintTemp = 0
                ' The zero adjustment of output 1 is decoded with the same sign rule as the
                ' limits.
                sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'OUTZRADJ1' ;"
                lsglTmp = -1
                lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                If (lsglTmp) <> -1 Then
                    If (lsglTmp > System.UInt16.MaxValue) Then
                        lintTemp = System.UInt16.MaxValue
                    Else
                        lintTemp = lsglTmp
                    End If

                    If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                        .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                    Else
                        .Value = lsglTmp
                    End If
                End If

            End With

            '========================================================================
            With nUpDwnSpan1
                lintTemp = 0
                ' The span adjustment of output 1 is decoded with the same sign rule.
                sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'OUTSPADJ1' ;"
                lsglTmp = -1
                lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                If (lsglTmp) <> -1 Then
                    If (lsglTmp > System.UInt16.MaxValue) Then
                        lintTemp = System.UInt16.MaxValue
                    Else
                        lintTemp = lsglTmp
                    End If

                    If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                        .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                    Else
                        .Value = lsglTmp
                    End If
                End If

            End With


            ' Channel 2 is read only for equipment id 25, the same condition the save method and
            ' Sub_InicializaWUC211 use.
            If lintEqId = 25 Then


                '========================================================================

                sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'RTTYP2' ;"

                ' Unlike the later reads, lsglTmp is not reset first; it is simply overwritten by
                ' this read's result.
                lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                If (lsglTmp <> -1) Then

                    ' Same decoding of the packed range/reference code, applied to the channel-2
                    ' combos.
                    If (lsglTmp = 0) Then
                        cmbTRFaixa2.SelectedIndex = 0
                        cmbTRReferencia2.SelectedIndex = 0
                    ElseIf (lsglTmp = 1) Then
                        cmbTRFaixa2.SelectedIndex = 0
                        cmbTRReferencia2.SelectedIndex = 1
                    ElseIf (lsglTmp = 2) Then
                        cmbTRFaixa2.SelectedIndex = 1
                        cmbTRReferencia2.SelectedIndex = 0
                    ElseIf (lsglTmp = 3) Then
                        cmbTRFaixa2.SelectedIndex = 1
                        cmbTRReferencia2.SelectedIndex = 1
                    End If

                End If
                '========================================================================
                Dim lintMax2 As Integer = 0
                ' lintMax2 and lintMin2 take the place of lintTemp for the channel-2 limits; the
                ' bit-15 test is unchanged.
                sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'RTMAX2' ;"
                lsglTmp = -1
                lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                If (lsglTmp) <> -1 Then
                    If (lsglTmp > System.UInt16.MaxValue) Then
                        lintMax2 = System.UInt16.MaxValue
                    Else
                        lintMax2 = lsglTmp
                    End If

                    If ((lintMax2) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                        nUpDwnLHigh2.Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                    Else
                        nUpDwnLHigh2.Value = lsglTmp
                    End If
                End If

                '========================================================================
                Dim lintMin2 As Integer = 0
                With nUpDwnLLow2
                    ' The lower limit of channel 2 uses its own integer, lintMin2, for the sign
                    ' test.
                    sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'RTMIN2' ;"
                    lsglTmp = -1
                    lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                    If (lsglTmp) <> -1 Then
                        If (lsglTmp > System.UInt16.MaxValue) Then
                            lintMin2 = System.UInt16.MaxValue
                        Else
                            lintMin2 = lsglTmp
                        End If

                        If ((lintMin2) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                            .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                        Else
                            .Value = lsglTmp
                        End If
                    End If

                End With

                '========================================================================
                With nUpDwnVSeg2Low
                    lintTemp = 0
                    ' The BUR2 low and high values, the enable flag and the adjustments of channel
                    ' 2 follow the channel-1 pattern, using the suffix-2 keys.
                    sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'BUR2V_LO' ;"
                    lsglTmp = -1
                    lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                    If (lsglTmp) <> -1 Then
                        If (lsglTmp > System.UInt16.MaxValue) Then
                            lintTemp = System.UInt16.MaxValue
                        Else
                            lintTemp = lsglTmp
                        End If

                        If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                            .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                        Else
                            .Value = lsglTmp
                        End If
                    End If

                End With

                '========================================================================
                With nUpDwnVSeg2High
                    lintTemp = 0
                    sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'BUR2V_HI' ;"
                    lsglTmp = -1
                    lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                    If (lsglTmp) <> -1 Then
                        If (lsglTmp > System.UInt16.MaxValue) Then
                            lintTemp = System.UInt16.MaxValue
                        Else
                            lintTemp = lsglTmp
                        End If

                        If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                            .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                        Else
                            .Value = lsglTmp
                        End If
                    End If

                End With

                '========================================================================

                With chkHabVS2
                    sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'BUR2SEL' ;"
                    lsglTmp = -1
                    lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                    If (lsglTmp) <> -1 Then
                        If (lsglTmp = 1) Then
                            .Checked = True
                        Else
                            .Checked = False

                        End If
                    End If
                End With
                '========================================================================
                With nUpDwnZero2
                    lintTemp = 0
                    sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'OUTZRADJ2' ;"
                    lsglTmp = -1
                    lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                    If (lsglTmp) <> -1 Then
                        If (lsglTmp > System.UInt16.MaxValue) Then
                            lintTemp = System.UInt16.MaxValue
                        Else
                            lintTemp = lsglTmp
                        End If

                        If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                            .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                        Else
                            .Value = lsglTmp
                        End If
                    End If

                End With

                '========================================================================
                With nUpDwnSpan2
                    lintTemp = 0
                    sql = "SELECT * FROM [" & lstrEquip & "_Config] WHERE Mnemonico = 'OUTSPADJ2' ;"
                    lsglTmp = -1
                    lsglTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sql, "Mnemonico")

                    If (lsglTmp) <> -1 Then
                        If (lsglTmp > System.UInt16.MaxValue) Then
                            lintTemp = System.UInt16.MaxValue
                        Else
                            lintTemp = lsglTmp
                        End If

                        If ((lintTemp) And ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue)))) = ((CInt(System.UInt16.MaxValue Xor System.Int16.MaxValue))) Then
                            .Value = -1 * ((CInt(System.UInt16.MaxValue)) + 1 - lsglTmp)
                        Else
                            .Value = lsglTmp
                        End If
                    End If

                End With

            End If

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Fills the combo lists and copies the Modbus table for the current equipment. Any exception
    ''' skips the rest of the loading and is shown in a message box. The menu and toolbar adjustments at the end always
    ''' run.
    ''' </summary>
    Public Sub Sub_InicializaWUC211()
        '======================================================================================
        '= FUNÇAO: Carrega determinadas variáveis e combos                                    =
        '======================================================================================

        Dim dbConst As New OleDb.OleDbConnection
        Dim cmdConst As New OleDb.OleDbCommand

        Try
            ' Language-dependent text is appended to the alarm column name below, so the condition
            ' list shows the selected language.
            Dim lstrTxt As String = GetStrings(392 + gintLanguage)


            Dim lstrSql As String = Nothing

            Dim rdr As OleDb.OleDbDataReader


            With dbConst
                ' Trab.mdb is the working database. It is opened here only to read the equipment
                ' row.
                .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

                If .State = ConnectionState.Closed Then
                    .Open()
                End If
            End With

            cmdConst.Connection = dbConst

            Dim lintEqId As Integer = 0
            Dim lstrEquip As String = ""
            ' The id from this call is replaced below by EqId from the Equipamento table. The name
            ' is still used for the alarm table name.
            Sub_GetIDandNomeEqui(lintEqId, lstrEquip)


            lstrSql = "SELECT * FROM Equipamento ; "
            cmdConst.CommandText = lstrSql
            rdr = cmdConst.ExecuteReader
            ' Only the first row of Equipamento is used. If the table has no rows, reading
            ' rdr("EqId") throws and the catch shows the message.
            rdr.Read()
            lintEqId = CInt(rdr("EqId"))
            Dim lstrAuxToReconnect As String = rdr("Nome")
            ' Builds the global equipment label as name, then "/V", then the integer version. For
            ' example, name X with version 3 gives X/V3.
            gstrEquip = rdr("Nome") & "/V" & CInt(rdr("Versao"))

            rdr.Close()
            ' The reader is closed before the same connection object is closed and reopened on
            ' Constante.mdb.
            dbConst.Close()

            With dbConst
                .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
                If .State = ConnectionState.Closed Then
                    .Open()
                End If
            End With
            Dim lstrTabelaModbus As String = ""
            cmdConst.Connection = dbConst

            ' The Modbus table name is the equipment name followed by _Modbus; for example, name X
            ' gives X_Modbus.
            lstrTabelaModbus = "" & lstrAuxToReconnect & "_Modbus"

            'Carrega a tabela do modbus Trab<-Const 
            '##########################################################
            If Not frmMain._tbToolBar_Monitoracao.Checked And gintOnLineStatus = 0 Then
                ' The Modbus table is copied from the constants database into Trab.mdb only when
                ' the monitoring button is unchecked and gintOnLineStatus is 0. Otherwise the
                ' working copy is left as it is.
                Call ModSub_CopiaTabela(lstrTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", "" & lstrTabelaModbus & "")
            End If

            cmbTipoSensor.Items.Clear()
            ' Lists the sensor names for this equipment id, sorted by TipoSensor. Rows with a null
            ' name are skipped, so combo positions follow only the named rows.
            lstrSql = "SELECT * FROM [Equip_Detail] WHERE Index = " & lintEqId & " ORDER BY TipoSensor ASC "
            cmdConst.CommandText = lstrSql
            rdr = cmdConst.ExecuteReader
            While rdr.Read
                If Not IsDBNull(rdr("NomeSensor")) Then
                    cmbTipoSensor.Items.Add(rdr("NomeSensor"))
                End If
            End While
            rdr.Close()


            cmbPontoDecimal.Items.Clear()
            lstrSql = "SELECT * FROM Ponto_Decimal ; "
            cmdConst.CommandText = lstrSql
            rdr = cmdConst.ExecuteReader
            While rdr.Read
                If Not IsDBNull(rdr("Formato")) Then
                    cmbPontoDecimal.Items.Add(rdr("Formato"))
                End If
            End While
            rdr.Close()

            Dim lrdrTemp As OleDb.OleDbDataReader

            ' Alarm conditions are loaded in INDEX order, so combo positions follow the table's
            ' index order. The firmware branch below depends on those positions.
            lstrSql = "SELECT * FROM [" & lstrEquip & "_CAlarme] ORDER BY [INDEX] ASC ; "
            cmdConst.CommandText = lstrSql
            fcmbCondAlarme(1).Items.Clear()
            lrdrTemp = cmdConst.ExecuteReader
            While lrdrTemp.Read
                If Not IsDBNull(lrdrTemp("CondAlarme" & lstrTxt)) Then
                    fcmbCondAlarme(1).Items.Add(lrdrTemp("CondAlarme" & lstrTxt))
                End If
            End While

            ' Tests bit 0 of gintOnLineStatus; the firmware is queried only when that bit is set.
            If gintOnLineStatus And 1 Then
                Dim lbytMayor As Integer = 0
                Dim lbytMinor As Integer = 0
                Dim lbytRelease As Integer = 0
                FunGetFirmwareVersion(lbytMayor, lbytMinor, lbytRelease)

                ' Firmware 1.2.0 or newer keeps every condition, and since the release test is >=
                ' 0, any 1.2.x passes. Older firmware, such as 1.1.9, takes the Else branch.
                If ((lbytMayor > 1) Or (lbytMayor = 1 And lbytMinor > 2) Or (lbytMayor = 1 And lbytMinor = 2 And lbytRelease >= 0)) Then
                Else

                    ' Items are removed from the highest index down so each RemoveAt still hits
                    ' its original position; removing 4 first would shift items 5 and 6 down. The
                    ' list needs at least 7 items, or this throws into the catch.
                    fcmbCondAlarme(1).Items.RemoveAt(6)
                    fcmbCondAlarme(1).Items.RemoveAt(5)
                    fcmbCondAlarme(1).Items.RemoveAt(4)

                    ' Older firmware also gets the relay option cleared and its group hidden.
                    configRele.CheckState = CheckState.Unchecked
                    gbConfigRele.Visible = False

                End If
            End If
            ' The alarm reader stays open through the firmware branch and is closed only here.
            lrdrTemp.Close()

            'Carrega cmb tipo de burnout

            cmbTipoBurnOut.Items.Add("Off")
            ' Four burnout options are added in a fixed order, so positions 0 to 3 are Off, Low,
            ' High and both.
            cmbTipoBurnOut.Items.Add("Low")
            cmbTipoBurnOut.Items.Add("High")
            cmbTipoBurnOut.Items.Add("Low e High")

            'Carrega cmbxs de tipo de retransmissão =========================================================
            cmbTRFaixa1.Items.Clear()
            ' These two range options are positions 0 and 1, which the save method packs as range
            ' index times 2.
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")

            cmbTRReferencia1.Items.Clear()
            ' The reference texts come from language strings 18 and 19, offset by gintLanguage.
            cmbTRReferencia1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))

            ' The limit controls start disabled. SubUpdateCtrlRetrans and FunblnSaveDBCtrlRetrans
            ' still set and read their values.
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
            If lintEqId = 25 Then

                cmbTRFaixa2.Items.Clear()
                cmbTRFaixa2.Items.Add("0-20 mA/0-10 V")
                cmbTRFaixa2.Items.Add("4-20 mA/2-10 V")

                cmbTRReferencia2.Items.Clear()
                cmbTRReferencia2.Items.Add(GetStrings(18 + gintLanguage))
                cmbTRReferencia2.Items.Add(GetStrings(19 + gintLanguage))
                nUpDwnLHigh2.Enabled = False
                nUpDwnLLow2.Enabled = False

                ' The channel-2 group is shown only under the same id-25 condition used for
                ' loading and saving it.
                gbTipoRetransmissao2.Visible = True

            End If


            dbConst.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Disposal runs whether loading finished or failed.
            dbConst.Dispose()
            cmdConst.Dispose()
        End Try

        ' frmMain adjusts the configuration menu item and toolbar button, then the
        ' alarm-monitoring menu item, for this form.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, _
                                          False, True, _
                                          frmMain._tbToolBar_Configuracao, Nothing, False, True)

        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, _
                                           True, Nothing, _
                                           Nothing, Nothing, Nothing, Nothing)

    End Sub

End Class
