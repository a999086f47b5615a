' Moves WUC401 configuration between the local Access tables and the device over Modbus.
' FunBlnUploadConfigWUC401 reads every register listed in the equipment's _Modbus table with
' function 3, in blocks of up to 100, and stores the raw 16-bit words. It then calls
' Mod_Funbool_UpdateUploadWUC401, which copies those words into the _Config table and divides them
' by the decimal-point setting read from register PD01. FunBln_DownConfigWUC401 works the other
' way: it multiplies writable _Config values back into raw words, writes each one with function 6,
' and then sends the string from Sub_GetConfigurationNameAndDataTime. All of them share global
' state: the DAO database gdbTrab, the unit byte gbytID, the retry count gbytNumRetrans, the
' connection type and the progress form. Option Compare Text makes the string comparisons below,
' such as the mnemonic checks, ignore case.
Option Compare Text

Module Mod_WUC401

    ''' <summary>
    ''' Copies each raw word of the _Modbus table into the _Config row with the same Modbus_End,
    ''' then converts it in place. When Tempontodecimal is set, the word is divided by 1, 10, 100 or
    ''' 1000 for pintPontoDecimal 0 to 3, so raw 1234 with 2 becomes 12.34. Any other
    ''' pintPontoDecimal leaves the raw copy. Raw words with no matching _Config row are skipped.
    ''' The function returns True unless a step throws, and then it returns False.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWUC401(ByVal pintPontoDecimal As Integer, ByVal pstrNome As String) As Boolean

        Dim lbdlRecordSet As DAO.Recordset
        Dim lbdlRecordset2 As DAO.Recordset

        Try

            ' Set first, so a run over an empty _Modbus table also reports success.
            Mod_Funbool_UpdateUploadWUC401 = True

            Dim lstrSQL As String = ""
            Dim lintCont As Integer = 0
            Dim lstrRecibo As String = ""

            'Abre o banco de dados
            lbdlRecordSet = gdbTrab.OpenRecordset(pstrNome & "_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not lbdlRecordSet.EOF Then

                While Not (lbdlRecordSet.EOF)

                    ' Modbus_End is concatenated without quotes, so it must be numeric for the
                    ' query to parse.
                    lbdlRecordset2 = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Config] " & _
                                                            "WHERE Modbus_End = " & lbdlRecordSet.Fields("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If Not lbdlRecordset2.EOF Then
                        lbdlRecordset2.Edit()
                        lbdlRecordset2.Fields("Valor").Value = lbdlRecordSet.Fields("Valor").Value

                        If lbdlRecordset2.Fields("Tempontodecimal").Value = True Then
                            Select Case pintPontoDecimal
                                Case 0
                                    If lbdlRecordset2.Fields("Valor").Value < 32768 Then
                                        ' With divisor 1 this branch leaves the word unchanged; a
                                        ' raw 250 stays 250.
                                        lbdlRecordset2.Fields("Valor").Value = lbdlRecordset2.Fields("Valor").Value / 1
                                    Else 'Tratando valores negativos
                                        ' Raw words from 32768 up take this branch as two's
                                        ' complement. With pintPontoDecimal 1 and a raw 65526,
                                        ' 65536 - 65526 = 10 and 10 / 10 = 1, so this line stores
                                        ' -1 and the next stores 65536 - 1 = 65535.
                                        lbdlRecordset2.Fields("Valor").Value = -1 * ((65536 - lbdlRecordset2.Fields("Valor").Value) / 1) 'valor hexa retorna negativo
                                        ' With divisor 1 the two steps cancel out: raw 40000 gives
                                        ' -25536, then 65536 - 25536 = 40000, so Case 0 stores
                                        ' negative words unchanged.
                                        lbdlRecordset2.Fields("Valor").Value = 65536 - (lbdlRecordset2.Fields("Valor").Value * -1)
                                    End If
                                Case 1
                                    If lbdlRecordset2.Fields("Valor").Value < 32768 Then
                                        ' Raw 1234 becomes 123.4.
                                        lbdlRecordset2.Fields("Valor").Value = lbdlRecordset2.Fields("Valor").Value / 10
                                    Else 'Tratando valores negativos
                                        lbdlRecordset2.Fields("Valor").Value = -1 * ((65536 - lbdlRecordset2.Fields("Valor").Value) / 10) 'valor hexa retorna negativo
                                        lbdlRecordset2.Fields("Valor").Value = 65536 - (lbdlRecordset2.Fields("Valor").Value * -1)
                                    End If
                                Case 2
                                    If lbdlRecordset2.Fields("Valor").Value < 32768 Then
                                        lbdlRecordset2.Fields("Valor").Value = lbdlRecordset2.Fields("Valor").Value / 100
                                    Else 'Tratando valores negativos
                                        lbdlRecordset2.Fields("Valor").Value = -1 * ((65536 - lbdlRecordset2.Fields("Valor").Value) / 100) 'valor hexa retorna negativo
                                        ' Raw 65436 with divisor 100: 65536 - 65436 = 100, and 100
                                        ' / 100 = 1, so -1 is stored and then 65536 - 1 = 65535.
                                        lbdlRecordset2.Fields("Valor").Value = 65536 - (lbdlRecordset2.Fields("Valor").Value * -1)
                                    End If
                                Case 3
                                    If lbdlRecordset2.Fields("Valor").Value < 32768 Then
                                        lbdlRecordset2.Fields("Valor").Value = lbdlRecordset2.Fields("Valor").Value / 1000
                                    Else 'Tratando valores negativos
                                        lbdlRecordset2.Fields("Valor").Value = -1 * ((65536 - lbdlRecordset2.Fields("Valor").Value) / 1000) 'valor hexa retorna negativo
                                        lbdlRecordset2.Fields("Valor").Value = 65536 - (lbdlRecordset2.Fields("Valor").Value * -1)
                                    End If
                            End Select
                        Else
                            ' Without a decimal point, both branches leave the word as it was: the
                            ' else branch stores -(65536 - v) and then subtracts its magnitude
                            ' from 65536, so 50000 becomes -15536 and then 50000 again.
                            If lbdlRecordset2.Fields("Valor").Value < 32767 Then
                                lbdlRecordset2.Fields("Valor").Value = lbdlRecordset2.Fields("Valor").Value / 1
                            Else 'Tratando valores negativos
                                lbdlRecordset2.Fields("Valor").Value = -1 * (65536 - lbdlRecordset2.Fields("Valor").Value) 'valor hexa retorna negativo
                                lbdlRecordset2.Fields("Valor").Value = 65536 - (lbdlRecordset2.Fields("Valor").Value * -1)
                            End If
                        End If

                        ' Commits the converted value. Closing a DAO recordset without Update
                        ' discards the pending Edit.
                        lbdlRecordset2.Update()
                    End If
                    ' Closed on every outer pass, matched or not, because a new recordset is
                    ' opened for each raw row.
                    lbdlRecordset2.Close()

                    lbdlRecordSet.MoveNext()

                End While
            End If
            lbdlRecordSet.Close()

        Catch ex As Exception
            ' Any failure lands here, such as a table name built from pstrNome that does not
            ' exist. Rows already passed through Update keep their new values, since no
            ' transaction is opened.
            Mod_Funbool_UpdateUploadWUC401 = False
        End Try
    End Function

    ''' <summary>
    ''' Writes psngValue into Valor of the current equipment's _Config row whose Mnemonico matches,
    ''' taking the table name from Sub_GetIDandNomeEqui. The value goes in as quoted text from the
    ''' Single's string conversion, and single quotes in the mnemonic are doubled. The function
    ''' returns 1 when Execute raises nothing, which includes a mnemonic that matches no row, and 0
    ''' on any exception.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigWUC401(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer
        Dim lintID As Integer = 0
        Dim lstrName As String = ""
        Try
            Call Sub_GetIDandNomeEqui(lintID, lstrName)
            ' Set before Execute, so an exception from the update replaces it with 0.
            MDBFunInt_UpdateConfigWUC401 = 1
            gdbTrab.Execute("UPDATE [" & lstrName & "_Config] " & _
                    "SET Valor = '" & psngValue & "' " & _
                    "WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception
            MDBFunInt_UpdateConfigWUC401 = 0
        End Try

    End Function

    ''' <summary>
    ''' Writes every _Config row with Escrita = -1 (Access True) to the device in ascending Offset
    ''' order, one register per function 6 frame, then sends the configuration string. Each frame
    ''' gets up to gbytNumRetrans + 1 attempts. A send failure, a bad CRC, a Modbus exception reply
    ''' or exhausted retries shows a message, closes the progress form and returns False. Runtime
    ''' errors go to the Err label and also return False. True is returned only after the final
    ''' command is accepted.
    ''' </summary>
    Public Function FunBln_DownConfigWUC401() As Boolean

        Dim lintCounter As Integer
        Dim lblnDeuCerto As Boolean = False
        Dim lintCont As Integer = 0
        Dim lintOffset As Integer = 0
        Dim lintValue As Integer = 0

        Dim lstrOffset As String = 0
        Dim lstrValue As String = 0
        Dim lstrMsg As String = 0
        Dim lstrRecibo As String = 0
        Dim lbdlRecordSet As DAO.Recordset
        Dim lintEquipID As Integer = 0
        Dim lstrEquipName As String = ""


        On Error GoTo Err

        FunBln_DownConfigWUC401 = False
        Application.UseWaitCursor = True

        Dim lstrEquiType As String = ""
        Dim lstrEquiTypeID As String = ""
        Dim lstrConfigAll As String = ""
        Dim lintSizeCmd As Integer = 0

        Call Sub_GetConfigurationNameAndDataTime(lstrEquiType, lstrEquiTypeID)
        ' This string is the payload of the final command, and its length sets the count fields of
        ' the newer frame.
        lstrConfigAll = lstrEquiType & lstrEquiTypeID


        Call Sub_GetIDandNomeEqui(lintEquipID, lstrEquipName)
        lstrMsg = "SELECT * FROM [" & lstrEquipName & "_Config] Where Escrita = -1 ORDER BY Offset ASC; "
        ' One extra progress step for the configuration-string command sent after all rows.
        lintSizeCmd = 1

        Dim lshtSizeCmd As Short = 0
        lbdlRecordSet = gdbTrab.OpenRecordset(lstrMsg, DAO.RecordsetTypeEnum.dbOpenDynaset)


        Dim lintQTD As Integer = 0

        If Not (lbdlRecordSet.EOF) Then
            ' MoveLast comes before RecordCount because a DAO dynaset counts only the rows visited
            ' so far.
            lbdlRecordSet.MoveLast()
            lintQTD = lbdlRecordSet.RecordCount
            lbdlRecordSet.MoveFirst()
        End If


        Application.UseWaitCursor = True
        frmPrgBar.Show()
        Call sub_EnableImg(True)


        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        ' The bar spans the rows plus the final command; 40 writable rows give 41 steps, and the
        ' last one is taken after the loop.
        Call sub_SettingPartProg(1, lintQTD + lintSizeCmd)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = lintQTD + lintSizeCmd

        lstrMsg = "SELECT * FROM [" & lstrEquipName & "_Config] " & _
                  "WHERE Mnemonico = 'PD01' ;"

        ' The value read from the PD01 row picks the multiplier for decimal-point rows below.
        Dim lsngValueTempPtoDecimal As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrMsg, "Mnemonico")
        Dim lblnIsSignEquipID As Boolean = False
        'config equipamento

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lintCount As Long = 0
        Dim lintValueConfig As Integer = 0

        If Not (lbdlRecordSet.EOF) Then

            While Not (lbdlRecordSet.EOF)
                Call sub_RxTxImg(False)

                lintCount = lintCount + 1
                Call sub_UpdatePrgBar(lintCount)
                frmMain.sbStatusBar_Panel3.Value = lintCount

                ' Offset must stay within 0-65535 so that each half fits in one Chr byte in the
                ' frame.
                lintOffset = lbdlRecordSet.Fields("Offset").Value

                If Not (IsDBNull(lbdlRecordSet.Fields("Valor").Value)) Then
                    ' Preloads the raw value. It is what gets sent for RM01, RM02, RL01 and RL02,
                    ' and for any PD01 setting outside 0-3, because no branch below replaces it in
                    ' those cases.
                    lintValueConfig = lbdlRecordSet.Fields("Valor").Value
                Else
                    lintValueConfig = 0
                End If

                If IsDBNull(lbdlRecordSet.Fields("Valor").Value) Then
                    ' A null Valor is sent as 0.
                ElseIf lbdlRecordSet.Fields("Valor").Value < 32768 Then 'Se não é hexadecimal
                    If lbdlRecordSet.Fields("TemPontoDecimal").Value = True Then ' Valores inteiros q possuem ponto decimal
                        If lbdlRecordSet.Fields("Mnemonico").Value = "RM01" Or _
                            lbdlRecordSet.Fields("Mnemonico").Value = "RM02" Or _
                            lbdlRecordSet.Fields("Mnemonico").Value = "RL01" Or _
                            lbdlRecordSet.Fields("Mnemonico").Value = "RL02" Then
                            'do nothing
                        Else
                            ' Reverses the upload's division: a stored 12.3 with PD01 = 1 becomes
                            ' 123. Assigning the result to the Integer rounds any fraction that is
                            ' left.
                            Select Case lsngValueTempPtoDecimal
                                Case 0
                                    lintValueConfig = lbdlRecordSet.Fields("Valor").Value * 1
                                Case 1
                                    lintValueConfig = lbdlRecordSet.Fields("Valor").Value * 10
                                Case 2
                                    lintValueConfig = lbdlRecordSet.Fields("Valor").Value * 100
                                Case 3
                                    lintValueConfig = lbdlRecordSet.Fields("Valor").Value * 1000
                            End Select
                        End If
                    Else ' Valores inteiros
                        lintValueConfig = lbdlRecordSet.Fields("Valor").Value ' Inteiros
                    End If
                Else 'Tratando valores negativos
                    Dim lintValueComplement As Decimal = 0
                    ' Values from 32768 up are taken as already-encoded negatives and first turned
                    ' into signed numbers; 65535 becomes -1.
                    lintValueComplement = (65536 - lbdlRecordSet.Fields("Valor").Value) * -1
                    If lbdlRecordSet.Fields("Mnemonico").Value = "RM01" Or _
                        lbdlRecordSet.Fields("Mnemonico").Value = "RM02" Or _
                        lbdlRecordSet.Fields("Mnemonico").Value = "RL01" Or _
                        lbdlRecordSet.Fields("Mnemonico").Value = "RL02" Then
                        'Nothing
                    Else
                        If lbdlRecordSet.Fields("TemPontoDecimal").Value = True Then
                            Select Case lsngValueTempPtoDecimal
                                Case 0
                                    lintValueConfig = lintValueComplement * 1
                                Case 1
                                    lintValueConfig = lintValueComplement * 10
                                Case 2
                                    lintValueConfig = lintValueComplement * 100
                                Case 3
                                    lintValueConfig = lintValueComplement * 1000
                            End Select
                            ' Turns the scaled negative back into a 16-bit two's-complement word.
                            ' A stored 65535 with PD01 = 1 gives -1, then -10, then 65536 - 10 =
                            ' 65526, which reverses the upload example.
                            lintValueConfig = 65536 - (lintValueConfig * -1) 'valor hexa retorna negativo
                        Else
                            lintValueConfig = lintValueComplement * 1
                            ' Without scaling, the two steps give back the original word: 40000
                            ' becomes -25536 and then 40000.
                            lintValueConfig = 65536 - (lintValueConfig * -1) 'valor hexa retorna negativo
                        End If
                    End If
                End If

                lstrOffset = Nothing
                ' Function 6 frame: gbytID, 6, register high and low, value high and low. Offset
                ' 300 with value 1234 gives bytes 1, 44, 4, 210 after the first two.
                lstrOffset = Chr(gbytID) & Chr(6) & Chr(lintOffset \ 256) & Chr(lintOffset Mod 256) & _
                                Chr(lintValueConfig \ 256) & Chr(lintValueConfig Mod 256)

                If lbdlRecordSet.Fields("Mnemonico").Value.ToString = "TS01" AndAlso _
                    Not IsDBNull(lbdlRecordSet.Fields("Valor").Value) AndAlso _
                    lbdlRecordSet.Fields("Valor").Value <= 8 Then
                    lblnIsSignEquipID = True
                End If

                ' Passed in the same size argument where the upload passes its computed reply
                ' length.
                lshtSizeCmd = 8 'tamanho do comando

                lstrRecibo = "" ' essa variável tem que ser setada com vazio a cada ciclo de repetições
                ' Attempts run from 1 to gbytNumRetrans + 1. lintCont goes to the send routine and
                ' also decides, at the bottom, when retries are used up. With gbytNumRetrans = 2,
                ' attempts 1 and 2 can pass with no accepted reply, and the third ends the
                ' download.
                For lintCont = 1 To gbytNumRetrans + 1

                    ' A False return from the send routine stops everything at once, with no
                    ' further attempt.
                    If Not (MCO_FunboolEnvRecDado(lintCont, lstrOffset, lstrRecibo, lshtSizeCmd, False, 50)) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                        lbdlRecordSet.Close()
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    ' Connection types below 2 take the serial setup path in the upload, and only
                    ' those pump the message loop here.
                    If gbytTipoConexao < 2 Then
                        Application.DoEvents()
                    End If
                    Call MCO_Sub_GeraCRC_TCP_Com(lstrRecibo)

                    ' A reply of two characters or fewer counts as no answer and falls through to
                    ' the retry check.
                    If Len(lstrRecibo) > 2 Then
                        If MCO_funbool_ComparaCRC(lstrRecibo) = True Then ' Se mbinrecibo não for zero
                            ' 134 is function 6 with the high bit set, which is the Modbus
                            ' exception reply. Any other function byte counts as accepted and ends
                            ' the attempts for this row.
                            If Asc(Mid(lstrRecibo, 2, 1)) <> 134 Then
                                Exit For
                            End If
                            If Asc(Mid(lstrRecibo, 2, 1)) = 134 Then
                                If lintEquipID = 11 Then
                                    ' Byte 3 carries the exception code; code 6 from equipment ID
                                    ' 11 gets its own message.
                                    If Asc(Mid(lstrRecibo, 3, 1)) = 6 Then
                                        MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                    Else
                                        MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrRecibo, 3, 1)), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                    End If
                                Else
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrRecibo, 3, 1)), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                End If
                                lbdlRecordSet.Close()
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            ' A CRC mismatch stops the download at once instead of trying again.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            lbdlRecordSet.Close()
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    ' Reached only when this attempt had no accepted reply. On the last attempt
                    ' lintCont exceeds gbytNumRetrans and the download stops.
                    If lintCont > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        lbdlRecordSet.Close()
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next lintCont

                lbdlRecordSet.MoveNext()
            End While
        End If
        lbdlRecordSet.Close()

        ' Moves the progress bar to the step reserved for the configuration command.
        lintCount = lintCount + 1
        Call sub_UpdatePrgBar(lintCount)
        frmMain.sbStatusBar_Panel3.Value = lintCount


        'Comando da versão firmware
        Dim lintFirmwareVersionA As Integer = 0 'Byte menos significativo
        Dim lintFirmwareVersionB As Integer = 0 'Byte intermediário
        Dim lintFirmwareVersionC As Integer = 0 'Byte mais significativo
        ' FunGetFirmwareVersion fills the three parts by reference. Only A and B take part in the
        ' check below.
        Call FunGetFirmwareVersion(lintFirmwareVersionA, lintFirmwareVersionB, lintFirmwareVersionC)

        'Verifica se versão firmware > 1.3
        If lintFirmwareVersionA > 1 Or (lintFirmwareVersionA = 1 And lintFirmwareVersionB >= 3) Then
            ' Taken when A > 1, or when A = 1 and B >= 3; firmware 1.2 takes the older frame.
            ' Function 16 frame: gbytID, 16, a fixed two-byte start field, register count high and
            ' low, byte count, then the string. A 20-character string gives count bytes 0 and 10
            ' and a byte count of 20.
            lstrOffset = Chr(gbytID) & Chr(16) & Chr(&HAA) & Chr(&HAA) _
                & Chr(Len(lstrConfigAll) / 2 / 256) & Chr(Len(lstrConfigAll) / 2 Mod 256) _
                    & Chr(Len(lstrConfigAll)) & lstrConfigAll

            lshtSizeCmd = 6
        Else
            ' Older firmware gets the string right after gbytID and function 65, with no length
            ' fields.
            lstrOffset = Chr(gbytID) & Chr(65) & lstrConfigAll
            lshtSizeCmd = 4
        End If

        lintValue = 0
        lstrRecibo = "" ' essa variável tem que ser setada com vazio a cada ciclo de repetições
        ' Same attempt rules as the per-row loop. Here the exception replies are recognised as 193
        ' or 144.
        For lintCont = 1 To gbytNumRetrans + 1

            If Not (MCO_FunboolEnvRecDado(lintCont, lstrOffset, lstrRecibo, lshtSizeCmd, False, 0)) Then
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(lstrRecibo)

            If Len(lstrRecibo) > 2 Then
                If MCO_funbool_ComparaCRC(lstrRecibo) = True Then ' Se mbinrecibo não for zero
                    ' An exception reply to function 65 (193) or 16 (144), i.e. the function with
                    ' the high bit set, shows the exception code and ends the download.
                    If Asc(Mid(lstrRecibo, 2, 1)) <> 193 And Asc(Mid(lstrRecibo, 2, 1)) <> 144 Then
                        Exit For
                    End If
                    If Asc(Mid(lstrRecibo, 2, 1)) = 193 Or Asc(Mid(lstrRecibo, 2, 1)) = 144 Then
                        MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrRecibo, 3, 1)), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            If lintCont > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next lintCont

        ' Reached only after an accepted reply to the configuration command.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_DownConfigWUC401 = True
        Application.UseWaitCursor = False

        Exit Function
Err:
        ' Reached from On Error. The return value is still the False set at the start.
        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' When frmWUC401_Config is among the open forms, reopens frmWUC401_Dwl_Up (closing it first if
    ''' it is already open) and calls the save routine on the config form's default instance. Exit
    ''' For stops after the first match, so the save runs at most once. When the config form is not
    ''' open, nothing happens.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWUC401()
        Dim f As Form
        For Each f In My.Application.OpenForms

            Select Case f.Name
                Case "frmWUC401_Config"
                    With frmWUC401_Config
                        If MGE_CheckIsFormOpened("frmWUC401_Dwl_Up") Then
                            frmWUC401_Dwl_Up.Close()
                            frmWUC401_Dwl_Up.Show()
                        Else
                            frmWUC401_Dwl_Up.Show()
                        End If
                        .FunBlnSalvarConfigDB_WUC401()
                    End With
                    Exit For
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Reads every register listed in the equipment's _Modbus table from the device with function
    ''' 3, in packets of up to 100 registers, and writes each raw word to the row with the matching
    ''' Offset. It then passes the PD01 word and the table name to Mod_Funbool_UpdateUploadWUC401 to
    ''' fill _Config. Before reading, it sets the port framing from gstrParidade, checks the port,
    ''' opens a serial or Ethernet link by gbytTipoConexao, and closes frmWUC401_Config. A
    ''' communication failure shows a message and returns False, while a failed conversion shows a
    ''' message but still returns True.
    ''' </summary>
    Public Function FunBlnUploadConfigWUC401() As Boolean
        'Começo variáveis
        Dim lblnDeuCerto As Boolean = False
        Dim lintCount As Integer = 0
        Dim lintTamanhoRs As Integer = 0
        Dim lintNumPacotes As Integer = 0
        Dim lintNumCadaPacote As Integer = 0
        Dim lintPacote As Integer = 0
        Dim lintOffSetHi As Integer = 0
        Dim lintOffSetLow As Integer = 0
        Dim lintSizeHi As Integer = 0
        Dim lintSizeLow As Integer = 0
        Dim lintOffSetCom As Integer = 0
        Dim lintSizeResposta As Integer = 0
        Dim lintDadoRecebido As Integer = 0
        Dim lintNumPacote As Integer = 0
        Dim lintNumPacoteCom As Integer = 0
        Dim lintContador As Integer = 0
        Dim lintPontoDecimal As Integer = 0
        Dim lintValue As Integer = 0
        Dim lintEquipID As Integer = 0
        Dim lstrEquipName As String = ""
        Dim lstrBufferOut As String = String.Empty
        Dim lstrBufferIn As String = String.Empty
        Dim lstrMsg As String = String.Empty
        Dim lstrErrMsg As String = String.Empty

        'Fim da variáveis

        FunBlnUploadConfigWUC401 = False

        gblnUpload = True
        'Seta variáveis de comunicação que não são necessárias para o cmd 08 do equipação
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            ' Parity text is matched without regard to case. Anything other than EVEN or ODD,
            ' including an empty string, gives no parity; 8 data bits and 1 stop bit are always
            ' used.
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        'verifica a existência da porta
        lblnDeuCerto = False
        lstrErrMsg = Nothing
        ' The check sets the flag to True when something is wrong and puts the text to show in
        ' lstrErrMsg.
        Call MCO_SubChecaPortaCom(lblnDeuCerto, lstrErrMsg)

        If lblnDeuCerto = True Then
            MsgBox(lstrErrMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If
        'fim da verificação da porta
        If gbytTipoConexao < 2 Then

            'inicia serial
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            ' The port routine reports a bad port number through this global, not through a return
            ' value.
            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If

        ElseIf gbytTipoConexao = 2 Then
            ' Type 2 calls sub_ConnectEneth. Types above 2 skip both setup paths.
            Call sub_ConnectEneth()
        End If
        'Prepara os componentes de comunicação
        Application.UseWaitCursor = True
        frmPrgBar.Show()

        If MGE_CheckIsFormOpened("frmWUC401_Config") = True Then
            ' Closing it here means the form is not open while its tables are rewritten below.
            frmWUC401_Config.Close()
        End If

        Call sub_EnableImg(True)
        frmPrgBar.Show()

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim idcomand As Integer = 0
        Dim lstrEquipment As String = ""

        Call Sub_GetIDandNomeEqui(idcomand, lstrEquipment)
        lstrMsg = "SELECT * FROM [" & lstrEquipment & "_Modbus] ; "
        Dim lbdlRecordSet As DAO.Recordset
        ' Opened only to count rows. The packet split depends on the row count, not on the offsets
        ' stored.
        lbdlRecordSet = gdbTrab.OpenRecordset(lstrMsg, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not lbdlRecordSet.EOF Then
            lbdlRecordSet.MoveFirst()
            ' MoveLast is needed so that RecordCount covers the whole dynaset.
            lbdlRecordSet.MoveLast()
            lintTamanhoRs = lbdlRecordSet.RecordCount
            lbdlRecordSet.MoveFirst()
        End If
        lbdlRecordSet.Close()

        lstrBufferOut = Nothing
        ' 250 rows give 3 packets with 50 in the last one. 200 rows give 3 with remainder 0, which
        ' the check below turns into 2 packets of 100. An empty table gives one packet asking for
        ' 0 registers.
        lintNumPacotes = lintTamanhoRs \ 100 + 1
        lintNumCadaPacote = lintTamanhoRs Mod 100

        Call sub_SettingPartProg(2, lintNumPacotes)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = lintNumPacotes

        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage) ' lê Config equipamento

        ' The single-packet exception keeps an empty table at one request of size 0 instead of
        ' zero packets.
        If lintNumCadaPacote = 0 And lintNumPacotes <> 1 Then
            lintNumPacotes = lintNumPacotes - 1
            lintNumCadaPacote = 100
        End If
        For lintPacote = 1 To (lintNumPacotes)

            If lintPacote <= lintNumPacotes - 1 Then

                ' Every packet except the last asks for 100 registers starting at (packet - 1) *
                ' 100. Packet 3 starts at 200, so its high byte is 0 and its low byte is 200.
                lintOffSetHi = ((lintPacote - 1) * 100) \ 256
                lintOffSetLow = ((lintPacote - 1) * 100) Mod 256
                lintSizeHi = 0
                lintSizeLow = 100
                lstrBufferOut = Chr(gbytID) & Chr(03) & Chr(lintOffSetHi) & Chr(lintOffSetLow) & Chr(lintSizeHi) & Chr(lintSizeLow)
            Else
                If lintNumPacotes = 1 And lintNumCadaPacote <> 0 Then

                    lintOffSetHi = ((lintPacote - 1) * 100) \ 256
                    lintOffSetLow = ((lintPacote - 1) * 100) Mod 256
                Else
                    lintOffSetHi = ((lintPacote - 1) * 100) \ 256
                    lintOffSetLow = ((lintPacote - 1) * 100) Mod 256
                End If
                lintSizeHi = 0
                lintSizeLow = lintNumCadaPacote

                lstrBufferOut = Chr(gbytID) & Chr(03) & Chr(lintOffSetHi) & Chr(lintOffSetLow) & Chr(lintSizeHi) & Chr(lintSizeLow)
            End If

            ' Expected function 3 reply length: address, function, byte count, two bytes per
            ' register and two CRC bytes. 100 registers give 205.
            lintSizeResposta = ((lintSizeHi * 256) + lintSizeLow) * 2 + 5

            lintContador = lintContador + 1
            Call sub_UpdatePrgBar(lintContador)
            frmMain.sbStatusBar_Panel3.Value = lintContador

            For lintCount = 1 To gbytNumRetrans + 1
                ' Cleared before each attempt so that a reply from a failed attempt is not reused.
                lstrBufferIn = Nothing
                Call sub_RxTxImg(False)

                If Not (MCO_FunboolEnvRecDado(lintCount, lstrBufferOut, lstrBufferIn, lintSizeResposta, False, 100)) Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                Call MCO_Sub_GeraCRC_TCP_Com(lstrBufferIn)

                If Len(lstrBufferIn) > 2 Then
                    If MCO_funbool_ComparaCRC(lstrBufferIn) = True Then ' Se mbinrecibo não for zero
                        ' 131 is function 3 with the high bit set, the Modbus exception reply. Any
                        ' other function byte is taken as data.
                        If Asc(Mid(lstrBufferIn, 2, 1)) <> 131 Then
                            lintOffSetCom = (lintPacote - 1) * 100
                            ' Byte 3 is the byte count and the data starts at byte 4. Only that
                            ' many bytes are kept.
                            lintNumPacoteCom = Asc(Mid(lstrBufferIn, 3, 1))
                            lstrBufferIn = Mid(lstrBufferIn, 4, CInt(lintNumPacoteCom))

                            ' Last register covered by this reply: for packet 2 with 200 data
                            ' bytes, 100 + 100 - 1 = 199.
                            lintDadoRecebido = CInt(lintOffSetCom + (lintNumPacoteCom / 2) - 1)

                            lstrMsg = "SELECT * FROM [" & lstrEquipment & "_Modbus] " & _
                                        "WHERE Offset >= " & lintOffSetCom & " AND " & _
                                        "Offset <= " & lintDadoRecebido & " " & _
                                        "ORDER BY Offset ASC ;"


                            lbdlRecordSet = gdbTrab.OpenRecordset(lstrMsg, DAO.RecordsetTypeEnum.dbOpenDynaset)


                            If Not lbdlRecordSet.EOF Then
                                Dim newCont As Integer = 1
                                Dim lintsValueBD As Integer
                                ' Words are consumed in Offset order, two bytes per row. The range
                                ' therefore needs exactly one row per register offset for each
                                ' word to land on its own row.
                                While Not lbdlRecordSet.EOF

                                    lbdlRecordSet.Edit()

                                    If StrComp(lbdlRecordSet.Fields("Mnemonico").Value, "PD01", CompareMethod.Text) = 0 Then
                                        ' The PD01 word is kept for the conversion step after all
                                        ' packets. If no PD01 row is read, lintPontoDecimal stays
                                        ' 0.
                                        lintPontoDecimal = (Asc(Mid(lstrBufferIn, newCont, 1)) * 256) + (Asc(Mid(lstrBufferIn, newCont + 1, 1)))
                                    End If
                                    ' Big-endian: bytes 1 and 44 give 300.
                                    lintsValueBD = (Asc(Mid(lstrBufferIn, newCont, 1)) * 256) + (Asc(Mid(lstrBufferIn, newCont + 1, 1)))
                                    lbdlRecordSet.Fields("Valor").Value = lintsValueBD
                                    newCont = newCont + 2
                                    lbdlRecordSet.Update()
                                    lbdlRecordSet.MoveNext()
                                End While

                            End If


                            lbdlRecordSet.Close()
                            'quebra laço for, caso tenha recebido certo
                            Exit For

                        ElseIf Asc(Mid(lstrBufferIn, 2, 1)) = 131 Then
                            ' Shows the exception code from byte 3, then logs both buffers through
                            ' DebugBin before returning False.
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrBufferIn, 3, 1)) & _
                                   vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(lstrBufferOut))
                            Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(lstrBufferIn))
                            Exit Function
                        End If

                    Else

                        ' A CRC mismatch ends the upload at once. Registers stored by earlier
                        ' packets keep their new raw values.
                        MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(lstrBufferOut))
                        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(lstrBufferIn))
                        Exit Function

                    End If
                End If

                ' Reached only when this attempt had no accepted reply. After the last attempt the
                ' upload stops and logs the buffers.
                If lintCount > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(lstrBufferOut))
                    Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(lstrBufferIn))
                    Exit Function
                End If
            Next lintCount
        Next lintPacote

        ' Runs once, after every packet is stored, with the PD01 word read from the device.
        If Mod_Funbool_UpdateUploadWUC401(lintPontoDecimal, lstrEquipment) = False Then
            MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            frmMain.sbStatusBar_Panel3.Visible = False
        End If

        frmMain.stBarLblOnOff.Text = "Offline"

        frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Set even when the conversion above reported a failure.
        FunBlnUploadConfigWUC401 = True

    End Function

    ''' <summary>
    ''' Looks up the Offset of the current equipment's _Config row for pstrMnemonico over its own
    ''' OleDb connection to Trab.mdb under gstrAppPathDB. The mnemonic is bound as a positional
    ''' parameter, so quotes in it need no escaping. Returns -1 when the Offset is null or when
    ''' anything throws. That includes a mnemonic with no row, because reading a column after Read
    ''' returns False raises an exception.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetWUC401(ByVal pstrMnemonico As String) As Integer

        Dim lconConn As New OleDb.OleDbConnection
        Dim lreaReader As OleDb.OleDbDataReader = Nothing
        Try
            Dim lcommComm As New OleDb.OleDbCommand
            Dim lstConnState As System.Data.ConnectionState

            lconConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            lstConnState = lconConn.State

            If lconConn.State = ConnectionState.Closed Then
                lconConn.Open()
            End If

            Dim lintEquipID As Integer = 0
            Dim lstrName As String = ""

            Call Sub_GetIDandNomeEqui(lintEquipID, lstrName)
            lcommComm.Connection = lconConn

            lcommComm.CommandText = "SELECT * FROM [" & lstrName & "_Config] " & _
                        "WHERE Mnemonico = ?; "
            lcommComm.Parameters.AddWithValue("?", pstrMnemonico)

            lreaReader = lcommComm.ExecuteReader()
            ' Only the first matching row is read.
            lreaReader.Read()


            If IsDBNull(lreaReader("Offset")) = False Then
                MDBFunInt_GetOffsetWUC401 = lreaReader("Offset")
            Else
                MDBFunInt_GetOffsetWUC401 = -1
            End If

            lreaReader.Close()
            lcommComm.Dispose()
            lconConn.Dispose()

        Catch ex As Exception
            ' The reader is still Nothing if the failure came before ExecuteReader.
            If lreaReader IsNot Nothing Then lreaReader.Close()
            lconConn.Dispose()
            MDBFunInt_GetOffsetWUC401 = -1
        End Try
    End Function


End Module
