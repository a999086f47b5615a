' Moves the retransmission output settings between this configuration form's controls and the
' per-equipment Config table in the work database, and fills the form's lookup combos on start-up.
' The save method encodes each control as a number under a fixed key, writing negatives as 65536
' minus their magnitude. The load method reverses this by testing bit 15 and rebuilding the sign.
' Both get the equipment tag and id from Sub_GetIDandNomeEqui, and both handle a second output
' group only when the id is 25. The load method sets SelectedIndex to 0 or 1 on the range and
' reference combos, so those combos must already hold the two items each that the initializer
' adds.
Imports Garravel.Mod_General
Imports Garravel.Mod_Comm
Imports Garravel.Mod_DataBase
Imports Garravel.Mod_WUC211
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.OleDb

Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    ''' --------------------------------------------------------
    ''' <summary>
    ''' Update retrans values on DB
    ''' </summary>
    ''' --------------------------------------------------------
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean

        ' Sub_GetIDandNomeEqui fills both values by reference. Only intId is used here, to decide
        ' whether the second output group is saved.
        Dim intId As Integer = 0
        Dim strTag As String = ""
        Sub_GetIDandNomeEqui(intId, strTag)

        ' sngValor is reused for every key. The output type code is the range index times 2 plus
        ' the reference index, giving 0..3, the same mapping SubUpdateCtrlRetrans decodes. If
        ' either combo has no selection, no branch matches and 0 is written.
        Dim sngValor As Single = 0
        ' Starts at the Boolean default False. A failed update sets it, but the remaining keys are
        ' still written, so a False result can follow a partial save.
        Dim blnErro As Boolean
        Try
            ' Success is assumed up front. Only the error check at the end or the Catch turns the
            ' result to False.
            FunblnSaveDBCtrlRetrans = True

            ' Sub Retrans 1
            ' Tipo Retrans
            If cmbTRFaixa1.SelectedIndex = 0 And Me.cmbTRReferencia1.SelectedIndex = 0 Then
                sngValor = 0 '0-20Ma/Temp
            ElseIf cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 1 Then
                sngValor = 1 '0-20Ma/Proc
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 0 Then
                sngValor = 2 '4-20Ma/Temp
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 1 Then
                sngValor = 3 '4-20Ma/Proc
            End If
            ' The update result is read as a count of affected rows. Zero or less marks an error
            ' without stopping the sequence. The empty Then branch means only the failure case
            ' takes action.
            If MDBFunInt_UpdateConfigWUC211("RTTYP1", sngValor) > 0 Then Else blnErro = True
            ' valor maximo
            sngValor = CSng(Math.Round(Me.nUpDwnLHigh1.Value, pintPDecimal))
            ' Negatives are stored in the 16-bit two's-complement form the load method decodes, so
            ' -5 becomes 65531. A fraction is kept, so -12.5 becomes 65523.5. Zero and positive
            ' values pass through unchanged.
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWUC211("RTMAX1", sngValor) > 0 Then Else blnErro = True
            ' valor minimo
            sngValor = CSng(Math.Round(Me.nUpDwnLLow1.Value, pintPDecimal))
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWUC211("RTMIN1", sngValor) > 0 Then Else blnErro = True
            '' Limite VS Inferior
            sngValor = CSng(Math.Round(Me.nUpDwnVSeg1Low.Value, pintPDecimal))
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWUC211("BUR1V_LO", sngValor) > 0 Then Else blnErro = True
            ''Limite VS Superior
            sngValor = CSng(Math.Round(Me.nUpDwnVSeg1High.Value, pintPDecimal))
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWUC211("BUR1V_HI", sngValor) > 0 Then Else blnErro = True
            '' valida sessao Vseg1
            If chkHabVS1.Checked Then
                ' The enable flag is stored as exactly 1 or 0, and the load side checks only for
                ' 1.
                sngValor = 1
            Else
                sngValor = 0
            End If
            If MDBFunInt_UpdateConfigWUC211("BUR1SEL", sngValor) > 0 Then Else blnErro = True
            ' Zero
            sngValor = CSng(Math.Round(Me.nUpDwnZero1.Value, pintPDecimal))
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWUC211("OUTZRADJ1", sngValor) > 0 Then Else blnErro = True
            ' Span
            sngValor = CSng(Math.Round(Me.nUpDwnSpan1.Value, pintPDecimal))
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWUC211("OUTSPADJ1", sngValor) > 0 Then Else blnErro = True

            'Configuracao Transdutor 2
            sngValor = 0
            ' Only id 25 saves a second output group. For every other id none of the keys ending
            ' in 2 are written, so whatever the table held for them stays.
            If intId = 25 Then
                ' WUC253 possui 2 Transd.que devem ser configuráveis.
                ' Tipo Retrans
                If cmbTRFaixa2.SelectedIndex = 0 And Me.cmbTRReferencia2.SelectedIndex = 0 Then
                    sngValor = 0 '0-20Ma/Temp
                ElseIf cmbTRFaixa2.SelectedIndex = 0 And cmbTRReferencia2.SelectedIndex = 1 Then
                    sngValor = 1 '0-20Ma/Proc
                ElseIf cmbTRFaixa2.SelectedIndex = 1 And cmbTRReferencia2.SelectedIndex = 0 Then
                    sngValor = 2 '4-20Ma/Temp
                ElseIf cmbTRFaixa2.SelectedIndex = 1 And cmbTRReferencia2.SelectedIndex = 1 Then
                    sngValor = 3 '4-20Ma/Proc
                End If
                If MDBFunInt_UpdateConfigWUC211("RTTYP2", sngValor) > 0 Then Else blnErro = True
                ' valor maximo
                sngValor = CSng(Math.Round(Me.nUpDwnLHigh2.Value, pintPDecimal))
                If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
                If MDBFunInt_UpdateConfigWUC211("RTMAX2", sngValor) > 0 Then Else blnErro = True
                ' valor minimo
                sngValor = CSng(Math.Round(Me.nUpDwnLLow2.Value, pintPDecimal))
                If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
                If MDBFunInt_UpdateConfigWUC211("RTMIN2", sngValor) > 0 Then Else blnErro = True
                '' Limite VS Inferior
                sngValor = CSng(Math.Round(Me.nUpDwnVSeg2Low.Value, pintPDecimal))
                If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
                If MDBFunInt_UpdateConfigWUC211("BUR2V_LO", sngValor) > 0 Then Else blnErro = True
                ''Limite VS Superior
                sngValor = CSng(Math.Round(Me.nUpDwnVSeg2High.Value, pintPDecimal))
                If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
                If MDBFunInt_UpdateConfigWUC211("BUR2V_HI", sngValor) > 0 Then Else blnErro = True
                '' valida sessao Vseg2
                If chkHabVS2.Checked Then
                    sngValor = 1
                Else
                    sngValor = 0
                End If
                If MDBFunInt_UpdateConfigWUC211("BUR2SEL", sngValor) > 0 Then Else blnErro = True
                ' Zero
                sngValor = CSng(Math.Round(Me.nUpDwnZero2.Value, pintPDecimal))
                If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
                If MDBFunInt_UpdateConfigWUC211("OUTZRADJ2", sngValor) > 0 Then Else blnErro = True
                ' Span
                sngValor = CSng(Math.Round(Me.nUpDwnSpan2.Value, pintPDecimal))
                If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
                If MDBFunInt_UpdateConfigWUC211("OUTSPADJ2", sngValor) > 0 Then Else blnErro = True
                sngValor = CSng(Math.Round(Me.nUpDwnVSeg2Low.Value, pintPDecimal))
            End If

            ' Reached only when no exception occurred, and any failed update turns the result
            ' False here. Writes already made are not undone.
            If blnErro Then
                FunblnSaveDBCtrlRetrans = False
                Exit Function
            End If
        Catch ex As Exception
            ' An exception part way through also returns False, with every key before the failing
            ' one already written.
            FunblnSaveDBCtrlRetrans = False
        End Try

    End Function

    ''' --------------------------------------------------------
    ''' <summary>
    ''' update retran controls
    ''' </summary>
    ''' --------------------------------------------------------
    Public Sub SubUpdateCtrlRetrans()
        Try
            Dim intId As Integer = 0
            Dim strTag As String = ""
            ' The tag names the per-equipment table queried below, as "<tag>_Config". The id gates
            ' the second output group.
            Sub_GetIDandNomeEqui(intId, strTag)
            Dim strComando As String
            Dim sngValor As Single

            'Configuracao Transdutor 1
            strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'RTTYP1' ;"
            ' Every read goes through this helper against Trab.mdb. A result of -1 means nothing
            ' was loaded, and the controls then keep whatever they showed before.
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
            If sngValor <> -1 Then
                ' Type codes outside 0..3 match no branch and leave both combos unchanged. Setting
                ' SelectedIndex throws if a combo lacks the item, and the Catch then ends the
                ' whole load.
                If sngValor = 0 Then
                    Me.cmbTRFaixa1.SelectedIndex = 0
                    Me.cmbTRReferencia1.SelectedIndex = 0
                ElseIf sngValor = 1 Then
                    Me.cmbTRFaixa1.SelectedIndex = 0
                    Me.cmbTRReferencia1.SelectedIndex = 1
                ElseIf sngValor = 2 Then
                    Me.cmbTRFaixa1.SelectedIndex = 1
                    Me.cmbTRReferencia1.SelectedIndex = 0
                ElseIf sngValor = 3 Then
                    Me.cmbTRFaixa1.SelectedIndex = 1
                    Me.cmbTRReferencia1.SelectedIndex = 1
                End If
            Else
                ' não carregou, erro no rfa
            End If
            'Valor Maximo Trans1
            Dim intAux As Integer = 0
            strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'RTMAX1' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
            If sngValor <> -1 Then
                ' The clamp only feeds the sign test below, and the value shown is computed from
                ' the unclamped sngValor. Assigning the Single to the Integer rounds to the
                ' nearest whole number.
                If sngValor > 65535 Then
                    intAux = 65535
                Else
                    intAux = sngValor
                End If
                ' tratamento para valor negativo
                If (intAux And 32768) = 32768 Then
                    Me.nUpDwnLHigh1.Value = -1 * (65536 - sngValor)
                Else
                    Me.nUpDwnLHigh1.Value = sngValor
                End If
            Else
                ' não carregou, erro no rfa
            End If
            ' valor minimo
            intAux = 0
            strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'RTMIN1' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
            If sngValor <> -1 Then
                If sngValor > 65535 Then
                    intAux = 65535
                Else
                    intAux = sngValor
                End If
                ' tratamento para valor negativo
                If (intAux And 32768) = 32768 Then
                    ' Same decoding as the maximum above. Each field is read and shown on its own,
                    ' with no check that the minimum stays below the maximum.
                    Me.nUpDwnLLow1.Value = -1 * (65536 - sngValor)
                Else
                    Me.nUpDwnLLow1.Value = sngValor
                End If
            Else
                ' não carregou, erro no rfa
            End If
            ' Vseg1 Inferior
            intAux = 0
            strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'BUR1V_LO' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
            If sngValor <> -1 Then
                If sngValor > 65535 Then
                    intAux = 65535
                Else
                    intAux = sngValor
                End If
                ' tratamento para valor negativo
                If (intAux And 32768) = 32768 Then
                    Me.nUpDwnVSeg1Low.Value = -1 * (65536 - sngValor)
                Else
                    Me.nUpDwnVSeg1Low.Value = sngValor
                End If
            Else
                ' não carregou, erro no rfa
            End If
            ' Vseg1 Superior
            intAux = 0
            strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'BUR1V_HI' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
            If sngValor <> -1 Then
                If sngValor > 65535 Then
                    intAux = 65535
                Else
                    intAux = sngValor
                End If
                ' tratamento para valor negativo
                If (intAux And 32768) = 32768 Then
                    Me.nUpDwnVSeg1High.Value = -1 * (65536 - sngValor)
                Else
                    Me.nUpDwnVSeg1High.Value = sngValor
                End If
            Else
                ' não carregou, erro no rfa
            End If
            intAux = 0
            strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'BUR1SEL' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
            If sngValor <> -1 Then
                ' Only a stored 1 checks the box. A 0 or any other stored value clears it.
                If sngValor = 1 Then
                    Me.chkHabVS1.Checked = True
                Else
                    Me.chkHabVS1.Checked = False
                End If
            Else
                ' não carregou, erro no rfa
            End If
            'Zero Retrans
            intAux = 0
            strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'OUTZRADJ1' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
            If sngValor <> -1 Then
                If sngValor > 65535 Then
                    intAux = 65535
                Else
                    intAux = sngValor
                End If
                ' tratamento para valor negativo
                If (intAux And 32768) = 32768 Then
                    ' The zero and span adjustments use the same bit 15 sign decoding as the
                    ' limits.
                    Me.nUpDwnZero1.Value = -1 * (65536 - sngValor)
                Else
                    Me.nUpDwnZero1.Value = sngValor
                End If
            Else
                ' não carregou, erro no rfa
            End If
            'Span Retrans
            intAux = 0
            strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'OUTSPADJ1' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
            If sngValor <> -1 Then
                If sngValor > 65535 Then
                    intAux = 65535
                Else
                    intAux = sngValor
                End If
                ' tratamento para valor negativo
                If (intAux And 32768) = 32768 Then
                    Me.nUpDwnSpan1.Value = -1 * (65536 - sngValor)
                Else
                    Me.nUpDwnSpan1.Value = sngValor
                End If
            Else
                ' não carregou, erro no rfa
            End If
            ' The same id 25 gate as the save method, so the second group is only loaded for the
            ' equipment that can save it.
            If intId = 25 Then
                'Configuracao Transdutor 2
                strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'RTTYP2' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
                If sngValor <> -1 Then
                    If sngValor = 0 Then
                        Me.cmbTRFaixa2.SelectedIndex = 0
                        Me.cmbTRReferencia2.SelectedIndex = 0
                    ElseIf sngValor = 1 Then
                        Me.cmbTRFaixa2.SelectedIndex = 0
                        Me.cmbTRReferencia2.SelectedIndex = 1
                    ElseIf sngValor = 2 Then
                        Me.cmbTRFaixa2.SelectedIndex = 1
                        Me.cmbTRReferencia2.SelectedIndex = 0
                    ElseIf sngValor = 3 Then
                        Me.cmbTRFaixa2.SelectedIndex = 1
                        Me.cmbTRReferencia2.SelectedIndex = 1
                    End If
                Else
                    ' não carregou, erro no rfa
                End If
                'Valor Maximo
                Dim intAux2 As Integer = 0
                ' intAux2 and intAux3 work exactly like intAux. Each is set from the current value
                ' before its sign test.
                strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'RTMAX2' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
                If sngValor <> -1 Then
                    If sngValor > 65535 Then
                        intAux2 = 65535
                    Else
                        intAux2 = sngValor
                    End If
                    ' tratamento para valor negativo
                    If (intAux2 And 32768) = 32768 Then
                        Me.nUpDwnLHigh2.Value = -1 * (65536 - sngValor)
                    Else
                        Me.nUpDwnLHigh2.Value = sngValor
                    End If
                Else
                    ' não carregou, erro no rfa
                End If
                ' valor minimo
                Dim intAux3 As Integer = 0
                strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'RTMIN2' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
                If sngValor <> -1 Then
                    If sngValor > 65535 Then
                        intAux3 = 65535
                    Else
                        intAux3 = sngValor
                    End If
                    ' tratamento para valor negativo
                    If (intAux3 And 32768) = 32768 Then
                        Me.nUpDwnLLow2.Value = -1 * (65536 - sngValor)
                    Else
                        Me.nUpDwnLLow2.Value = sngValor
                    End If
                Else
                    ' não carregou, erro no rfa
                End If
                ' Vseg2 Inferior
                intAux = 0
                strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'BUR2V_LO' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
                If sngValor <> -1 Then
                    If sngValor > 65535 Then
                        intAux = 65535
                    Else
                        intAux = sngValor
                    End If
                    ' tratamento para valor negativo
                    If (intAux And 32768) = 32768 Then
                        ' Mirrors the first group's decoding, so a stored 65436 shows as -100.
                        Me.nUpDwnVSeg2Low.Value = -1 * (65536 - sngValor)
                    Else
                        Me.nUpDwnVSeg2Low.Value = sngValor
                    End If
                Else
                    ' não carregou, erro no rfa
                End If
                ' Vseg2 Superior
                intAux = 0
                strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'BUR2V_HI' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
                If sngValor <> -1 Then
                    If sngValor > 65535 Then
                        intAux = 65535
                    Else
                        intAux = sngValor
                    End If
                    ' tratamento para valor negativo
                    If (intAux And 32768) = 32768 Then
                        Me.nUpDwnVSeg2High.Value = -1 * (65536 - sngValor)
                    Else
                        Me.nUpDwnVSeg2High.Value = sngValor
                    End If
                Else
                    ' não carregou, erro no rfa
                End If
                intAux = 0
                strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'BUR2SEL' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
                If sngValor <> -1 Then
                    If sngValor = 1 Then
                        Me.chkHabVS2.Checked = True
                    Else
                        Me.chkHabVS2.Checked = False
                    End If
                Else
                    ' não carregou, erro no rfa
                End If
                'Zero Retrans
                intAux = 0
                strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'OUTZRADJ2' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
                If sngValor <> -1 Then
                    If sngValor > 65535 Then
                        intAux = 65535
                    Else
                        intAux = sngValor
                    End If
                    ' tratamento para valor negativo
                    If (intAux And 32768) = 32768 Then
                        Me.nUpDwnZero2.Value = -1 * (65536 - sngValor)
                    Else
                        Me.nUpDwnZero2.Value = sngValor
                    End If
                Else
                    ' não carregou, erro no rfa
                End If
                'Span Retrans
                intAux = 0
                strComando = "SELECT * FROM [" & strTag & "_Config] WHERE Mnemonico = 'OUTSPADJ2' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
                If sngValor <> -1 Then
                    If sngValor > 65535 Then
                        intAux = 65535
                    Else
                        intAux = sngValor
                    End If
                    ' tratamento para valor negativo
                    If (intAux And 32768) = 32768 Then
                        Me.nUpDwnSpan2.Value = -1 * (65536 - sngValor)
                    Else
                        Me.nUpDwnSpan2.Value = sngValor
                    End If
                Else
                    ' não carregou, erro no rfa
                End If
            End If
        Catch ex As Exception
            ' Errors only go to Debug.Print, which writes output only in debug builds. The caller
            ' gets no signal, and fields after the failing one stay unloaded.
            Debug.Print("Erro rotina: SubUpdateCtrlRetrans")
        End Try

    End Sub

    ''' --------------------------------------------------------
    ''' <summary>
    ''' puts: the initialization of WUC211 configuration form. 
    ''' </summary>
    ''' --------------------------------------------------------
    Public Sub Sub_InicializaWUC211()
        ' Declared outside the Try so the Catch can dispose it.
        Dim cnConnection As New OleDbConnection
        Try
            ' Picks a language-dependent suffix from the string table. It is appended to
            ' "CondAlarme" below to choose which alarm-text column is read.
            Dim strLingua As String = GetStrings((390 + gintLanguage) + 2)
            Dim strComando As String = Nothing
            Dim cdCommand As New OleDbCommand
            Dim csConnectionState As ConnectionState
            Dim drDatareader As OleDbDataReader
            Dim intId As Integer
            Dim strTag As String
            Dim strNome As String
            Dim strNomeTabela As String
            ' Open DataBase
            cnConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            csConnectionState = cnConnection.State
            If cnConnection.State = ConnectionState.Closed Then
                cnConnection.Open()
            End If
            cdCommand.Connection = cnConnection

            ' Busca id do equipamento da tabela Equip Setup
            intId = 0
            strTag = ""
            ' The id from this call is overwritten by the EqId read just below, so the later id 25
            ' test uses the Equipamento row. The tag from this call names the alarm table.
            Sub_GetIDandNomeEqui(intId, strTag)

            ' carrega dados do equipamento
            strComando = "SELECT * FROM Equipamento ; "
            cdCommand.CommandText = strComando
            drDatareader = cdCommand.ExecuteReader
            ' Only the first row is read. If the table is empty, the column access throws and the
            ' Catch skips the rest of the initialization.
            drDatareader.Read()
            intId = drDatareader("EqId")
            strNome = drDatareader("Nome")
            ' Builds the name, "/V" and the version converted by CInt, so a Versao of 2 gives
            ' "/V2" after the name. CInt rounds a fractional version to the nearest integer.
            gstrEquip = drDatareader("Nome") & "/V" & CInt(drDatareader("Versao"))
            drDatareader.Close()
            ' Fecha banco de dados
            cnConnection.Close()

            ' open Constante
            cnConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            csConnectionState = cnConnection.State
            If cnConnection.State = ConnectionState.Closed Then
                cnConnection.Open()
            End If
            cdCommand.Connection = cnConnection

            ' carrega Tabela Modbus
            strNomeTabela = ""
            strNomeTabela = strNome & "_Modbus"
            ' The equipment's Modbus table is copied from the constant database into the work
            ' database only when monitoring is off and the device is offline. Otherwise the table
            ' already in Trab.mdb is left as is.
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = False Then
                ModSub_CopiaTabela(strNomeTabela, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeTabela)
            End If
            ' carrega Combo tipo de sensor
            Dim rstTipoSensor As OleDbDataReader
            Dim strTbSensores As String = ""
            cmbTipoSensor.Items.Clear()
            ' Sensor names for this equipment id, sorted by sensor type. Rows with a null name are
            ' skipped, so combo positions need not match row positions.
            strComando = "SELECT * FROM [Equip_Detail] WHERE Index = " & intId & " ORDER BY TipoSensor ASC "
            cdCommand.CommandText = strComando
            rstTipoSensor = cdCommand.ExecuteReader
            Do While rstTipoSensor.Read
                If Not IsDBNull(rstTipoSensor("NomeSensor")) Then
                    cmbTipoSensor.Items.Add(rstTipoSensor("NomeSensor"))
                End If
            Loop
            rstTipoSensor.Close()
            ' carrega combo Formato Ponto Decimal
            Dim rstDecimal As OleDbDataReader
            ' Cleared first, so repeated calls rebuild the list rather than appending to it.
            cmbPontoDecimal.Items.Clear()
            strComando = "SELECT * FROM Ponto_Decimal ; "
            cdCommand.CommandText = strComando
            rstDecimal = cdCommand.ExecuteReader
            Do While rstDecimal.Read
                If Not IsDBNull(rstDecimal("Formato")) Then
                    cmbPontoDecimal.Items.Add(rstDecimal("Formato"))
                End If
            Loop
            rstDecimal.Close()

            ' carrega a combo Condição Alarme
            Dim rstAlarme As OleDbDataReader
            ' The alarm table is named from the tag and ordered by INDEX, so item positions follow
            ' that column, and the firmware trimming below relies on those positions.
            strComando = "SELECT * FROM [" & strTag & "_CAlarme] ORDER BY [INDEX] ASC ; "
            cdCommand.CommandText = strComando
            fcmbCondAlarme(1).Items.Clear()
            rstAlarme = cdCommand.ExecuteReader
            Do While rstAlarme.Read
                If Not IsDBNull(rstAlarme("CondAlarme" & strLingua)) Then
                    fcmbCondAlarme(1).Items.Add(rstAlarme("CondAlarme" & strLingua))
                End If
            Loop
            ' Firmware is queried only when bit 0 of the online status is set.
            If (gintOnLineStatus And 1) Then
                Dim intMaj1 As Integer = 0
                Dim intMin1 As Integer = 0
                Dim intRev1 As Integer = 0
                FunGetFirmwareVersion(intMaj1, intMin1, intRev1)
                ' Keeps the full list for firmware 1.2.0 or later, since any non-negative revision
                ' of 1.2 passes. For example, 1.1.9 fails all three clauses and is trimmed, while
                ' 2.0.0 passes the first.
                If Not ((intMaj1 > 1) Or
                   ((intMaj1 = 1) And (intMin1 > 2)) Or
                   ((intMaj1 = 1) And (intMin1 = 2) And (intRev1 >= 0))) Then
                    ' Removes from the highest index down so that earlier removals do not shift
                    ' the later targets. The combo needs at least seven items, or RemoveAt throws
                    ' and the Catch skips the remaining setup. The relay option is also unchecked
                    ' and its group hidden.
                    fcmbCondAlarme(1).Items.RemoveAt(6)
                    fcmbCondAlarme(1).Items.RemoveAt(5)
                    fcmbCondAlarme(1).Items.RemoveAt(4)
                    configRele.CheckState = CheckState.Unchecked
                    gbConfigRele.Visible = False
                End If
            End If
            ' The reader stays open during the firmware query and combo edits, and is closed only
            ' once they finish without throwing.
            rstAlarme.Close()

            ' carrega Tipo Burnout
            cmbTipoBurnOut.Items.Add("Off")
            cmbTipoBurnOut.Items.Add("Low")
            cmbTipoBurnOut.Items.Add("High")
            cmbTipoBurnOut.Items.Add("Low e High")
            ' carrega Retrans1
            ' carrega combo tipo Retrans
            cmbTRFaixa1.Items.Clear()
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")
            cmbTRReferencia1.Items.Clear()
            ' The reference texts come from the language string table. Their positions 0 and 1 are
            ' the reference index used in the type code, with even codes for 0 and odd codes for
            ' 1.
            cmbTRReferencia1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))
            ' The output limit boxes start disabled, and this method does not enable them again.
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False

            ' Id 25 fills and shows the second output group, matching the gate in the save and
            ' load methods.
            If intId = 25 Then
                ' carrega Retrans2
                ' carrega combo tipo Retrans
                cmbTRFaixa2.Items.Clear()
                cmbTRFaixa2.Items.Add("0-20 mA/0-10 V")
                cmbTRFaixa2.Items.Add("4-20 mA/2-10 V")
                cmbTRReferencia2.Items.Clear()
                cmbTRReferencia2.Items.Add(GetStrings(18 + gintLanguage))
                cmbTRReferencia2.Items.Add(GetStrings(19 + gintLanguage))
                nUpDwnLHigh2.Enabled = False
                nUpDwnLLow2.Enabled = False
                gbTipoRetransmissao2.Visible = True
            End If
            'close
            cnConnection.Close()
            ' clear
            cnConnection.Dispose()
            cdCommand.Dispose()
        Catch ex As Exception
            ' On failure the message goes only to debug output. The menu adjustment after the Try
            ' still runs.
            Debug.Print("Erro: " & ex.Message)
            cnConnection.Dispose()
        End Try
        ' habilita menu baseado nas credenciais do usuario
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

End Class
