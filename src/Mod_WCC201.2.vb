' Moves configuration between the working Access database (gdbTrab) and a WCC201 device over
' Modbus, in both directions. Upload reads every register listed in the equipment's _Modbus table
' in requests of up to 100 registers with function 3 and stores the raw words there.
' Mod_Funbool_UpdateUploadWCC201 then copies those words into the _Config table, scaled by the
' decimal count read from the ENGDP register. Download goes the other way: writable _Config rows
' are scaled back to 16-bit words, grouped into runs of consecutive offsets, and sent with
' function 16, followed by a configuration name and timestamp record. Both transfers share the
' table prefix from Mod_Comm.Sub_GetIDandNomeEqui, the same retry pattern, the progress form, the
' status bar and the wait cursor.
Option Compare Text

Module Mod_WCC201

    ''' <summary>
    ''' Copies each raw word stored by the upload in the equipment's _Modbus table into the _Config
    ''' row with the same Modbus_End, converting it to an engineering value. pintPontoDecimal is the
    ''' decimal count read from the ENGDP register. Returns False on any exception, which stops the
    ''' pass and leaves later rows unconverted.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWCC201(pintPontoDecimal As Integer) As Boolean
        Try

            ' True is set first so that reaching the end without an exception reports success; the
            ' Catch turns it into False.
            Mod_Funbool_UpdateUploadWCC201 = True
            Dim adoRst1 As DAO.Recordset
            Dim adoRst2 As DAO.Recordset
            Dim intID As Integer
            Dim strEquip As String
            intID = 0
            strEquip = ""
            ' Only strEquip, the table-name prefix, is used below.
            Mod_Comm.Sub_GetIDandNomeEqui(intID, strEquip)

            adoRst1 = gdbTrab.OpenRecordset(strEquip & "_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If adoRst1.EOF = False Then
                Do While Not adoRst1.EOF
                    ' Modbus_End is concatenated unquoted, so it is matched as a number. A _Modbus
                    ' row with no matching _Config row is skipped.
                    adoRst2 = gdbTrab.OpenRecordset("SELECT * FROM [" & strEquip & "_Config] WHERE Modbus_End = " & adoRst1.Fields("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If adoRst2.EOF = False Then
                        adoRst2.Edit()
                        ' The raw word is copied first; the branches below rescale it in place
                        ' before Update writes it.
                        adoRst2.Fields("Valor").Value = adoRst1.Fields("Valor").Value

                        ' Only rows flagged Tempontodecimal are divided by 10 to the power
                        ' pintPontoDecimal. A count outside 0 to 3 matches no Case, and the raw
                        ' word is stored unchanged.
                        If adoRst2.Fields("Tempontodecimal").Value Then
                            Select Case pintPontoDecimal
                                Case 0
                                    If adoRst2.Fields("Valor").Value < 32767 Then
                                        adoRst2.Fields("Valor").Value = adoRst2.Fields("Valor").Value / 1
                                    Else
                                        adoRst2.Fields("Valor").Value = (-1) * ((65536 - adoRst2.Fields("Valor").Value) / 1)
                                        adoRst2.Fields("Valor").Value = 65536 - (adoRst2.Fields("Valor").Value * -1)
                                    End If

                                    adoRst2.Fields("Valor").Value = Math.Round(adoRst2.Fields("Valor").Value, 0)

                                Case 1
                                    ' The test is strict, so the word 32767 itself takes the Else
                                    ' branch. Example: raw 1234 with one decimal gives 123.4, and
                                    ' Math.Round to one place trims any floating-point residue
                                    ' from the division.
                                    If adoRst2.Fields("Valor").Value < 32767 Then
                                        adoRst2.Fields("Valor").Value = adoRst2.Fields("Valor").Value / 10
                                    Else
                                        adoRst2.Fields("Valor").Value = (-1) * ((65536 - adoRst2.Fields("Valor").Value) / 10)
                                        adoRst2.Fields("Valor").Value = 65536 - (adoRst2.Fields("Valor").Value * -1)
                                    End If

                                    adoRst2.Fields("Valor").Value = Math.Round(adoRst2.Fields("Valor").Value, 1)

                                Case 2
                                    ' With two decimals, raw 1234 becomes 12.34.
                                    If adoRst2.Fields("Valor").Value < 32767 Then
                                        adoRst2.Fields("Valor").Value = adoRst2.Fields("Valor").Value / 100
                                    Else
                                        adoRst2.Fields("Valor").Value = (-1) * ((65536 - adoRst2.Fields("Valor").Value) / 100)
                                        adoRst2.Fields("Valor").Value = 65536 - (adoRst2.Fields("Valor").Value * -1)
                                    End If

                                    adoRst2.Fields("Valor").Value = Math.Round(adoRst2.Fields("Valor").Value, 2)

                                Case 3
                                    If adoRst2.Fields("Valor").Value < 32767 Then
                                        adoRst2.Fields("Valor").Value = adoRst2.Fields("Valor").Value / 1000
                                    Else
                                        adoRst2.Fields("Valor").Value = (-1) * ((65536 - adoRst2.Fields("Valor").Value) / 1000)
                                        adoRst2.Fields("Valor").Value = 65536 - (adoRst2.Fields("Valor").Value * -1)
                                    End If

                                    adoRst2.Fields("Valor").Value = Math.Round(adoRst2.Fields("Valor").Value, 3)
                            End Select
                        Else
                            ' Rows without the flag are kept in whole units: raw 500 stays 500.
                            If adoRst2.Fields("Valor").Value < 32767 Then
                                adoRst2.Fields("Valor").Value = adoRst2.Fields("Valor").Value / 1
                            Else
                                adoRst2.Fields("Valor").Value = (-1) * (65536 - adoRst2.Fields("Valor").Value)
                                adoRst2.Fields("Valor").Value = 65536 - (adoRst2.Fields("Valor").Value * -1)
                            End If

                            adoRst2.Fields("Valor").Value = Math.Round(adoRst2.Fields("Valor").Value, 0)
                        End If

                        ' Writes the edited row; the False argument means the write is not forced
                        ' over a conflicting change.
                        adoRst2.Update(1, False)
                    End If
                    ' The inner recordset is reopened for each _Modbus row, so it is closed on
                    ' every pass, matched or not.
                    adoRst2.Close()

                    adoRst1.MoveNext()
                Loop
            End If

            adoRst1.Close()
        Catch excError As Exception
            Return False
        End Try
    End Function

    ' Atualiza o Canal no DB
    ' Parametros:   pstrMnemonico --> Mnemonico do Canal
    '               psngValue --> Valor a ser atualizado
    ' Retorno: Numero de canais atualizados (1 ou 0 - DB01)
    Public Function MDBFunInt_UpdateConfigWCC201(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Try
            Dim intID As Integer
            Dim strEquip As String
            intID = 0
            strEquip = ""
            Mod_Comm.Sub_GetIDandNomeEqui(intID, strEquip)
            ' 1 is set before the statement runs, so only an exception, caught below, yields 0.
            ' Execute reports no row count here, so 1 also comes back when no row has that
            ' Mnemonico.
            MDBFunInt_UpdateConfigWCC201 = 1 'True
            ' Single quotes in the mnemonic are doubled to keep the SQL literal intact. The value
            ' is written as text from CStr, which follows the current culture's decimal separator.
            gdbTrab.Execute("UPDATE [" & strEquip & "_Config] SET Valor = '" & CStr(psngValue) & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch excError As Exception
            MDBFunInt_UpdateConfigWCC201 = 0 'False
        End Try

    End Function

    ' Envia as configuracoes do banco de dados para o equipamento
    Public Function FunBln_DownConfigWCC201() As Boolean

        Dim intLen As Integer
        Dim intCountLop As Integer
        Dim strStringBuffer As String
        Dim strTMP As String
        Dim intAddress As Integer
        Dim intNbrOfRegisters As Integer
        Dim blnEndRegister As Boolean
        Dim intRetrans As Short
        Dim intCountTransmitt As Integer
        Dim adoRst As DAO.Recordset
        Dim strErroConfig As String
        Dim intCountFileds As Integer
        Dim sngProgress As Long
        Dim intDataMonitoring As Integer
        Dim strNameTable As String
        Dim intIDHistory As Integer

        'Rotina para tratar erro
        On Error GoTo Rotina_Erro

        ' Starts as False, and only the normal end sets True, so every early Exit Function and the
        ' error handler report failure.
        FunBln_DownConfigWCC201 = False
        Application.UseWaitCursor = True

        Dim NameConfiguration As String = String.Empty
        Dim DateTimeConfiguration As String = String.Empty
        Dim StringNameAndDateTime As String = String.Empty
        Dim CountCharacync As Integer = 0

        Mod_Comm.Sub_GetConfigurationNameAndDataTime(NameConfiguration, DateTimeConfiguration)
        ' Name and timestamp are joined into one string, which is sent to the device after all
        ' register blocks.
        StringNameAndDateTime = NameConfiguration & DateTimeConfiguration

        Mod_Comm.Sub_GetIDandNomeEqui(intIDHistory, strNameTable)

        'Faz a contagem das linhas do Datagrid
        strErroConfig = "SELECT * FROM [" & strNameTable & "_Config] Where Escrita = -1 ORDER BY Offset ASC; "

        ' These are two extra progress steps. The block loop runs intCountFileds + 1 times and one
        ' more step follows for the name record, so the bar reaches intCountFileds + 2.
        CountCharacync = 2

        'Executa o SQL montado "adoRst"
        adoRst = gdbTrab.OpenRecordset(strErroConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If adoRst.EOF = False Then
            adoRst.MoveLast()
            Dim numLinhas As Integer = adoRst.RecordCount
            adoRst.MoveFirst()
        End If

        adoRst.Close()

        Application.UseWaitCursor = True

        Call frmPrgBar.Show()
        Call Mod_Comm.sub_EnableImg(True)
        Call frmPrgBar.imgRXOff.BringToFront()

        strErroConfig = "SELECT * FROM [" & strNameTable & "_Config] WHERE Mnemonico = 'ENGDP' ;"
        ' The ENGDP row supplies the number of decimal places used to scale flagged values before
        ' sending.
        Dim bytNumDecPoint As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strErroConfig, "Mnemonico")

        intDataMonitoring = 0
        ' Each element holds one block: a two-byte offset followed by two bytes per consecutive
        ' register. The array grows with ReDim Preserve each time a gap is found.
        Dim aryDataSetting(0) As String

        ' Only rows with Escrita = -1 (Access True) are sent, in ascending Offset, so consecutive
        ' registers can share one block.
        strErroConfig = "SELECT * FROM " & strNameTable & "_Config Where Escrita = -1 ORDER BY Offset ASC; "

        adoRst = gdbTrab.OpenRecordset(strErroConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' True marks that the next register starts a block and needs its offset header.
        blnEndRegister = True

        intCountFileds = 0
        intAddress = 0

        strStringBuffer = ""

        Do Until adoRst.EOF

            intAddress = CInt(adoRst.Fields("Offset").Value)
            If intAddress = 20 Then
                intAddress = 20
            End If

            ' A Null Valor is sent as 0.
            If Not IsDBNull(adoRst.Fields("Valor").Value) Then
                intDataMonitoring = CInt(adoRst.Fields("Valor").Value)
            Else
                intDataMonitoring = 0
            End If

            ' Values below 32768, negatives included, are scaled here. For example, 12.5 with one
            ' decimal gives 125, and -2.5 gives -25.
            If IsDBNull(adoRst.Fields("Valor").Value) Then
            ElseIf adoRst.Fields("Valor").Value < 32768 Then
                If adoRst.Fields("TemPontoDecimal").Value Then
                    ' bytNumDecPoint is a Single. A count outside 0 to 3 matches no Case and
                    ' leaves the unscaled CInt value set above.
                    Select Case bytNumDecPoint
                        Case 0
                            intDataMonitoring = adoRst.Fields("Valor").Value * 1
                        Case 1
                            intDataMonitoring = adoRst.Fields("Valor").Value * 10
                        Case 2
                            intDataMonitoring = adoRst.Fields("Valor").Value * 100
                        Case 3
                            intDataMonitoring = adoRst.Fields("Valor").Value * 1000
                    End Select
                Else
                    ' Unflagged values are assigned as they are; assigning to an Integer rounds
                    ' any fraction.
                    intDataMonitoring = adoRst.Fields("Valor").Value
                End If
            Else
                Dim decTempValue As Decimal = 0
                decTempValue = (65536 - adoRst.Fields("Valor").Value) * -1

                If adoRst.Fields("TemPontoDecimal").Value Then
                    Select Case bytNumDecPoint
                        Case 0
                            intDataMonitoring = decTempValue * 1
                        Case 1
                            intDataMonitoring = decTempValue * 10
                        Case 2
                            intDataMonitoring = decTempValue * 100
                        Case 3
                            intDataMonitoring = decTempValue * 1000
                    End Select
                    intDataMonitoring = 65536 - (intDataMonitoring * -1)
                Else
                    intDataMonitoring = decTempValue * 1
                    intDataMonitoring = 65536 - (intDataMonitoring * -1)
                End If

            End If

            ' Negative results are folded into the 16-bit two's-complement range: -25 becomes
            ' 65511.
            If intDataMonitoring < 0 Then
                intDataMonitoring = intDataMonitoring + 65536
            End If

            If blnEndRegister = True Then

                blnEndRegister = False
                ' Offsets and values are packed big-endian, high byte first: offset 300 becomes
                ' Chr(1) & Chr(44).
                strStringBuffer = Chr(Int(intAddress / 256)) & Chr(intAddress Mod 256)

            End If

            ' Each record appends its two value bytes and the block is stored again, so the array
            ' element is current even if the loop ends here.
            strStringBuffer = strStringBuffer & Chr(Int(intDataMonitoring / 256)) & Chr(intDataMonitoring Mod 256)
            aryDataSetting(intCountFileds) = strStringBuffer

            adoRst.MoveNext()
            ' Leaves before Offset is read past the last record.
            If adoRst.EOF = True Then
                Exit Do
            End If

            ' A new block starts when the next Offset is not exactly one above this one,
            ' duplicates included. Offsets 10, 11, 12, 20 give a three-register block at 10 and a
            ' one-register block at 20.
            If (Not intAddress = (adoRst.Fields("Offset").Value - 1)) Then
                intCountFileds = intCountFileds + 1
                ReDim Preserve aryDataSetting(intCountFileds)

                strStringBuffer = Nothing
                intAddress = CInt(adoRst.Fields("Offset").Value)
                strStringBuffer = Chr(Int(intAddress / 256)) & Chr(intAddress Mod 256)
            End If

        Loop

        adoRst.Close()

        ' intCountFileds is the last used index, so there are intCountFileds + 1 blocks.
        Call Mod_Comm.sub_SettingPartProg(1, intCountFileds + CountCharacync)

        'Define valores dos componentes de progresso
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intCountFileds + CountCharacync
        frmMain.sbStatusBar_Panel3.Visible = True

        sngProgress = 0

        For intCountLop = 0 To intCountFileds
            Call Mod_Comm.sub_RxTxImg(False)

            sngProgress = sngProgress + 1
            Call Mod_Comm.sub_UpdatePrgBar(sngProgress, False)
            frmMain.sbStatusBar_Panel3.Value = sngProgress

            ' DoEvents lets the progress form repaint between blocks.
            System.Windows.Forms.Application.DoEvents()

            strStringBuffer = ""

            ' The block's offset is rebuilt from its first two bytes. The register count is half
            ' the block length minus the header, so 8 bytes give 3 registers.
            intAddress = Asc(Mid$(aryDataSetting(intCountLop), 1, 1)) * 256 + Asc(Mid$(aryDataSetting(intCountLop), 2, 1))
            intNbrOfRegisters = (Len(aryDataSetting(intCountLop)) / 2) - 1

            intLen = (intNbrOfRegisters * 2)
            ' The frame is the unit ID, Modbus function 16 (write multiple registers), start
            ' offset, register count, byte count and the data bytes. For the three-register
            ' example intLen is 6.
            strStringBuffer = Chr(gbytID) & CStr(Chr(16)) & Chr(Int(intAddress / 256)) & Chr(intAddress Mod 256) & Chr(Int(intNbrOfRegisters / 256)) & Chr(intNbrOfRegisters Mod 256) & Chr(intLen) & Mid$(aryDataSetting(intCountLop), 3)

            ' Fills the argument position where the upload passes its expected reply length. 8
            ' equals the length of a function-16 reply with its two-byte CRC.
            intRetrans = 8
            Call System.Threading.Thread.Sleep(10)
            strTMP = ""

            ' Attempts run from 1 to gbytNumRetrans + 1, and the attempt number is passed to
            ' MCO_FunboolEnvRecDado.
            For intCountTransmitt = 1 To (gbytNumRetrans + 1)
                If Mod_Comm.MCO_FunboolEnvRecDado(CByte(intCountTransmitt), _
            strStringBuffer, strTMP, intRetrans, False, 100) = False Then

                    MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

                If gbytTipoConexao < 2 Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                ' Caso ocorra algum problema de comunicação, o CRC não confere
                Call Mod_Comm.MCO_Sub_GeraCRC_TCP_Com(strTMP)
                ' Only replies longer than two characters are checked. A shorter reply falls
                ' through to the retry test, so it is the only case that is retried.
                If Len(strTMP) > 2 Then
                    If MCO_funbool_ComparaCRC(strTMP) = True Then
                        ' Function byte &H90 is the Modbus exception reply to function 16, and its
                        ' third byte, the exception code, is shown. Any other function byte with a
                        ' good CRC counts as success and moves on to the next block.
                        If Asc(Mid(strTMP, 2, 1)) <> &H90 Then
                            Exit For
                        ElseIf Asc(Mid(strTMP, 2, 1)) = &H90 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strTMP, 3, 1)) & "", vbInformation)
                        End If

                        ' Reached only after the &H90 message, since success leaves through Exit
                        ' For.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    Else

                        MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                ' The transfer is abandoned when the last attempt brings no usable reply.
                If intCountTransmitt > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If

            Next
        Next

        ' The final progress step accounts for the name record.
        sngProgress = sngProgress + 1
        Call Mod_Comm.sub_UpdatePrgBar(sngProgress, False)
        frmMain.sbStatusBar_Panel3.Value = sngProgress

        Dim intVersion As Integer
        Dim intRevision As Integer
        Dim intRevInterim As Integer

        Call Mod_Comm.FunGetFirmwareVersion(intVersion, intRevision, intRevInterim)

        ' Version 1 with a non-negative revision, or any later version, gets the name as a
        ' function-16 write to offset &HAAAA, with a register count of half the string length.
        ' Older firmware gets the unit ID, the letter A and the raw string.
        If intVersion > 1 Or (intVersion = 1 And intRevision >= 0) Then
            strStringBuffer = Chr(gbytID) & CStr(Chr(16)) & Chr(170) & Chr(170) & Chr((Len(StringNameAndDateTime) / 2) / 256) & Chr((Len(StringNameAndDateTime) / 2) Mod 256) & Chr(Len(StringNameAndDateTime)) & StringNameAndDateTime
            intRetrans = 6
        Else
            strStringBuffer = Chr(gbytID) & "A" & StringNameAndDateTime
            intRetrans = 4
        End If


        strTMP = ""
        For intCountTransmitt = 1 To (gbytNumRetrans + 1)
            If Mod_Comm.MCO_FunboolEnvRecDado(CByte(intCountTransmitt), _
            strStringBuffer, strTMP, intRetrans, False, 0) = False Then

                MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            ' Caso ocorra algum problema de comunicação, o CRC não confere
            Call Mod_Comm.MCO_Sub_GeraCRC_TCP_Com(strTMP)
            If Len(strTMP) > 2 Then
                If MCO_funbool_ComparaCRC(strTMP) = True Then
                    ' Here both &HC1 and &H90 function bytes end the transfer, and the third byte
                    ' is shown. Any other byte with a good CRC is success.
                    If Asc(Mid(strTMP, 2, 1)) <> &HC1 And Asc(Mid(strTMP, 2, 1)) <> &H90 Then
                        Exit For
                    Else
                        MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strTMP, 3, 1)) & "", vbInformation)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function
                    End If
                Else

                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            If intCountTransmitt > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        ' Reached only when every block and the name record were accepted.
        FunBln_DownConfigWCC201 = True
        Application.UseWaitCursor = False

        Exit Function

' Any run-time error after On Error, including database errors, lands here and returns False.
Rotina_Erro:

        MsgBox(GetStrings(99 + gintLanguage))
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Saves edits from the configuration form to the database when that form is open. The save
    ''' goes through the default form instance frmWCC201_Config.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWCC201()

        'Atualizar o banco de dados dos canais do WCC201 digitados pelo usuário
        Dim NameForm As Form

        ' Because of Option Compare Text, the form-name comparison below ignores case.
        For Each NameForm In My.Application.OpenForms

            'E o frmWCC201_Config esta aberta?
            If NameForm.Name = "frmWCC201_Config" Then

                'Salva as configurações no DB
                frmWCC201_Config.FunBlnSalvarConfigDB_WCC201()

            End If

        Next

    End Sub

    ''' <summary>
    ''' Reads every register listed in the equipment's _Modbus table from the device, stores the raw
    ''' words there, then converts them into _Config through Mod_Funbool_UpdateUploadWCC201. Returns
    ''' True only when every request succeeded and the conversion passed.
    ''' </summary>
    Public Function FunBlnUploadConfigWCC201() As Boolean
        Dim blnIsError As Boolean
        Dim intAmountOfPackages As Integer
        Dim intRestPackages As Integer
        Dim bytTotalPackagesLSB As Integer
        Dim bytTotalPackagesMSB As Integer
        Dim bytTotalRegToReadLSB As Integer
        Dim bytTotalRegToReadMSB As Integer
        Dim intCountBytes As Integer
        Dim intPackageCount As Integer
        Dim intTotalPackages As Integer
        Dim intLimitPongCount As Integer
        Dim intInitOffset As Integer
        Dim intFinalOffset As Integer
        Dim intCountTransmitt As Integer
        Dim intCountFileds As Integer
        Dim strReturn As String
        Dim strTMP As String
        Dim strSQL As String
        Dim intIDHistory As Integer
        Dim strNameTable As String
        Dim intDataMonitoring As Integer
        Dim intCountProgress As Integer
        Dim intNumDecPoint As Integer

        blnIsError = False
        strReturn = Nothing

        FunBlnUploadConfigWCC201 = False

        gblnUpload = True

        'Verificando a string de conexão serial
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        'Checa a porta serial
        blnIsError = False
        strTMP = Nothing
        ' Fills blnIsError and places the message text in strTMP.
        MCO_SubChecaPortaCom(blnIsError, strTMP)

        'Se deu erro
        If blnIsError = True Then

            'Mostra o erro
            MsgBox(strTMP, vbCritical, gcstPrgExcp)
            Application.UseWaitCursor = False

            'Muda a viariavel que controla o polling
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        ' Types below 2 set up the serial port, and type 2 calls sub_ConnectEneth instead; other
        ' types do neither.
        If gbytTipoConexao < 2 Then
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then
            sub_ConnectEneth()
        End If

        'Liga o cursor de espera na tela
        Application.UseWaitCursor = True

        ' Start of 'Download' form
        Call frmPrgBar.Show()

        'Se o Form de Canais estiver aberta
        If MGE_CheckIsFormOpened("frmWCC201_Config") = True Then

            'Close the Channels form
            frmWCC201_Config.Close()

        End If

        Call Mod_Comm.sub_EnableImg(True)
        Call frmPrgBar.Show()
        Call frmPrgBar.imgRXOff.BringToFront()
        frmMain.sbStatusBar_Panel3.Visible = True

        Mod_Comm.Sub_GetIDandNomeEqui(intIDHistory, strNameTable)

        Dim adoRstReg As DAO.Recordset

        strSQL = "SELECT * FROM [" & strNameTable & "_Modbus] ORDER BY Offset ASC; "

        adoRstReg = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' MoveLast is needed before RecordCount because a DAO dynaset counts only the rows visited
        ' so far. With an empty table the count stays 0.
        If adoRstReg.EOF = False Then
            adoRstReg.MoveFirst()
            adoRstReg.MoveLast()
            intAmountOfPackages = adoRstReg.RecordCount
            adoRstReg.MoveFirst()
        End If

        adoRstReg.Close()

        strReturn = Nothing
        ' Example: 250 registers give 3 packages with 50 in the last. 200 registers give 3 and 0,
        ' which the check below turns into 2 packages with 100 in the last.
        intTotalPackages = (intAmountOfPackages \ 100) + 1
        intRestPackages = (intAmountOfPackages Mod 100)

        'Define valores dos componentes de progresso
        Call Mod_Comm.sub_SettingPartProg(2, intTotalPackages)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intTotalPackages

        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

        ' A single package keeps a rest of 0, so an empty table sends one request for zero
        ' registers.
        If intRestPackages = 0 And (intTotalPackages <> 1) Then
            intTotalPackages = intTotalPackages - 1
            intRestPackages = 100
        End If

        For intPackageCount = 1 To intTotalPackages

            ' Every package but the last asks for 100 registers starting at (package - 1) * 100.
            ' bytTotalPackagesLSB holds the high byte of that offset and bytTotalPackagesMSB the
            ' low byte, and they are sent in that order.
            If intPackageCount <= intTotalPackages - 1 Then
                bytTotalPackagesLSB = (((intPackageCount - 1) * 100) \ 256)
                bytTotalPackagesMSB = ((intPackageCount - 1) * 100) Mod 256
                bytTotalRegToReadLSB = 0
                bytTotalRegToReadMSB = 100
                ' The frame is the unit ID, Modbus function 3 (read holding registers), start
                ' offset, then a register count of 0 and 100.
                strReturn = Chr(gbytID) & Chr(&H3) & Chr(bytTotalPackagesLSB) & Chr(bytTotalPackagesMSB) & Chr(bytTotalRegToReadLSB) & Chr(bytTotalRegToReadMSB)
            Else
                If (intTotalPackages = 1) And (intRestPackages <> 0) Then
                    bytTotalPackagesLSB = (((intPackageCount - 1) * 100) \ 256)
                    bytTotalPackagesMSB = ((intPackageCount - 1) * 100) Mod 256
                Else
                    bytTotalPackagesLSB = (((intPackageCount - 1) * 100) \ 256)
                    bytTotalPackagesMSB = ((intPackageCount - 1) * 100) Mod 256
                End If

                bytTotalRegToReadLSB = 0
                ' The last package reads only the remainder, which is at most 100 and fits the low
                ' count byte.
                bytTotalRegToReadMSB = intRestPackages
                strReturn = Chr(gbytID) & Chr(&H3) & Chr(bytTotalPackagesLSB) & Chr(bytTotalPackagesMSB) & Chr(bytTotalRegToReadLSB) & Chr(bytTotalRegToReadMSB)
            End If

            ' Expected reply length is unit ID, function, byte count, two bytes per register and a
            ' two-byte CRC, so 100 registers expect 205 bytes.
            intCountBytes = (((bytTotalRegToReadLSB * 256) + bytTotalRegToReadMSB) * 2) + 5
            intCountProgress = intCountProgress + 1
            Call Mod_Comm.sub_UpdatePrgBar(intCountProgress, False)
            frmMain.sbStatusBar_Panel3.Value = intCountProgress

            For intCountTransmitt = 1 To (gbytNumRetrans + 1)

                strTMP = Nothing

                'Liga LED de RXTX
                Call Mod_Comm.sub_RxTxImg(False)

                'Transmite a Solicitação de Modbus ao equipamento.
                If Mod_Comm.MCO_FunboolEnvRecDado(CByte(intCountTransmitt), _
                    strReturn, strTMP, CShort(intCountBytes), False, 100) = False Then

                    MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))

                    'Fecha a forma que mostra a progress bar
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False

                    'Muda curso para padrao
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                ' Caso ocorra algum problema de comunicação, o CRC não confere
                Call Mod_Comm.MCO_Sub_GeraCRC_TCP_Com(strTMP)

                ' Replies of two characters or fewer are retried.
                If Len(strTMP) > 2 Then
                    If MCO_funbool_ComparaCRC(strTMP) = True Then

                        ' &H83 is the Modbus exception reply to function 3; any other function
                        ' byte with a good CRC is taken as data.
                        If Asc(Mid(strTMP, 2, 1)) <> &H83 Then
                            'monta primeiro indice da tabela
                            intInitOffset = ((intPackageCount - 1) * 100)
                            ' The third byte is the data byte count and data starts at the fourth
                            ' character. For package 2, a 200-byte reply covers offsets 100 to
                            ' 199.
                            intLimitPongCount = Asc(Mid(strTMP, 3, 1))
                            strTMP = Mid(strTMP, 4, intLimitPongCount)
                            intFinalOffset = intInitOffset + (intLimitPongCount / 2) - 1
                            ' Rows in that range are filled in Offset order, one big-endian pair
                            ' each, so values are matched by their position in the reply, not by
                            ' Offset value.
                            strSQL = "SELECT * FROM [" & strNameTable & "_Modbus] WHERE Offset >= " & intInitOffset & " AND Offset <= " & intFinalOffset & " ORDER BY Offset ASC ;"

                            'Executa o SQL montado "adoRst"
                            adoRstReg = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If adoRstReg.EOF = False Then
                                intCountFileds = 1
                                Do While (Not adoRstReg.EOF)
                                    adoRstReg.Edit()

                                    ' The ENGDP register's word is kept as the decimal count for
                                    ' the conversion after all packages. Without that row it stays
                                    ' 0.
                                    If StrComp(adoRstReg.Fields("Mnemonico").Value, "ENGDP", vbTextCompare) = 0 Then
                                        intNumDecPoint = (Asc(Mid(strTMP, intCountFileds, 1)) * 256) + (Asc(Mid(strTMP, intCountFileds + 1, 1)))
                                    End If

                                    intDataMonitoring = (Asc(Mid(strTMP, intCountFileds, 1)) * 256) + (Asc(Mid(strTMP, intCountFileds + 1, 1)))

                                    ' The raw unsigned word, 0 to 65535, is stored; sign and
                                    ' scaling are applied later.
                                    adoRstReg.Fields("Valor").Value = CInt(intDataMonitoring)
                                    intCountFileds = intCountFileds + 2

                                    adoRstReg.Update(1, False)
                                    adoRstReg.MoveNext()
                                Loop

                            End If

                            adoRstReg.Close()

                            ' One successful reply ends the retries for this package.
                            Exit For

                        ElseIf Asc(Mid(strTMP, 2, 1)) = &H83 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strTMP, 3, 1)) & _
                                       vbLf & vbCr & "Upload de configuração cancelado!", _
                                       vbCritical)

                            'Fecha a forma que mostra a progress bar
                            frmPrgBar.Close()

                            'Muda curso para padrao
                            Application.UseWaitCursor = False

                            frmMain.sbStatusBar_Panel3.Visible = False

                            ' The sent and received frames are written to the error log in
                            ' DebugBin form.
                            Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(strReturn))
                            Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(strTMP))

                            Exit Function
                        End If
                    Else

                        MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), vbCritical)

                        'Fecha a forma que mostra a progress bar
                        frmPrgBar.Close()

                        'Muda curso para padrao
                        Application.UseWaitCursor = False

                        frmMain.sbStatusBar_Panel3.Visible = False

                        Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(strReturn))
                        Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(strTMP))

                        Exit Function
                    End If
                End If

                ' The upload stops when the last attempt brings no usable reply, and rows from
                ' earlier packages stay as stored.
                If intCountTransmitt > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), vbCritical)

                    'Fecha a forma que mostra a progress bar
                    frmPrgBar.Close()

                    'Muda curso para padrao
                    Application.UseWaitCursor = False

                    frmMain.sbStatusBar_Panel3.Visible = False

                    Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(strReturn))
                    Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(strTMP))

                    Exit Function
                End If

            Next intCountTransmitt
        Next intPackageCount

        ' Conversion runs once, after all packages, using the decimal count taken from ENGDP.
        If Mod_Funbool_UpdateUploadWCC201(intNumDecPoint) = False Then
            MsgBox(GetStrings(110 + gintLanguage), vbCritical)

            frmMain.sbStatusBar_Panel3.Visible = False

            FunBlnUploadConfigWCC201 = False
        Else
            FunBlnUploadConfigWCC201 = True
        End If

        'Muda o label do Form Principal
        frmMain.stBarLblOnOff.Text = "Offline"

        'Close Modal Form
        frmPrgBar.Close()

        'Muda curso para padrao
        Application.UseWaitCursor = False

        frmMain.sbStatusBar_Panel3.Visible = False

    End Function

    ' Le o canal no DB
    ' Parametros:   pstrMnemonico --> Mnemonico do Canal
    ' Retorno: Offset
    Public Function MDBFunInt_GetOffsetWCC201(ByVal pstrMnemonico As String) As Integer

        Try
            Dim intID As Integer
            Dim strEquip As String
            intID = 0
            strEquip = ""
            Mod_Comm.Sub_GetIDandNomeEqui(intID, strEquip)
            ' Opens its own OleDb connection to Trab.mdb rather than using gdbTrab. State 0 is
            ' ConnectionState.Closed, so a new connection is opened on every call.
            Dim gdbConn As New System.Data.OleDb.OleDbConnection
            Dim gdbCmd As New System.Data.OleDb.OleDbCommand
            gdbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            If (gdbConn.State = 0) Then
                gdbConn.Open()
            End If
            gdbCmd.Connection = gdbConn
            ' The table prefix is spliced into the text, while the mnemonic goes in as a
            ' parameter. OleDb binds ? placeholders by position, so the @Mnemonico name plays no
            ' part in matching.
            gdbCmd.CommandText = "SELECT * FROM [" & strEquip & "_Config] WHERE Mnemonico = ?; "
            gdbCmd.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)
            Dim gdbRdr01 As System.Data.OleDb.OleDbDataReader = gdbCmd.ExecuteReader()
            ' With no matching row, Read returns False and the result is -1. A result of -1
            ' therefore means missing, Null or failed.
            If gdbRdr01.Read() AndAlso Not (IsDBNull(gdbRdr01.Item("Offset")) = True) Then
                ' Only the first matching row is read.
                MDBFunInt_GetOffsetWCC201 = gdbRdr01.Item("Offset")
            Else
                MDBFunInt_GetOffsetWCC201 = -1
            End If
            gdbRdr01.Close()
            gdbCmd.Dispose()
            gdbConn.Dispose()
        Catch excError As Exception
            MDBFunInt_GetOffsetWCC201 = -1
        End Try
    End Function
End Module
