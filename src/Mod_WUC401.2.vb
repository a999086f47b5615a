' Moves the WUC401 configuration between the device and the work database gdbTrab over Modbus,
' using tables named from the equipment name filled in by Sub_GetIDandNomeEqui. An upload reads
' every register of the <name>_Modbus table in pages of at most 100 registers with function 3,
' stores each raw 16-bit word in Valor, then calls Mod_Funbool_UpdateUploadWUC401 to copy the
' words into <name>_Config with decimal-point scaling. A download walks the writable <name>_Config
' rows, reverses that scaling, writes each register with function 6, and finally sends the
' configuration name and date-time. Both directions share one retry pattern: a send failure, a CRC
' mismatch or an exception reply aborts at once, and only a reply of two characters or fewer leads
' to another attempt. Both also drive frmPrgBar and the status bar panel, closing them on every
' exit path. Smaller helpers write one Config value by mnemonic and look up a register offset by
' mnemonic.
Option Compare Text

Module Mod_WUC401

#Region "Funções For WUC401"
    ''' <summary>
    ''' Copies each &lt;name&gt;_Modbus row's Valor into the &lt;name&gt;_Config row with the same
    ''' Modbus_End, then scales it in place. Modbus rows with no matching Config row are skipped.
    ''' Returns True unless an exception is thrown; pintPontoDecimal is the PD01 word read during
    ''' the upload.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWUC401(ByVal pintPontoDecimal As Integer, ByVal pstrNome As String) As Boolean

        Try
            Mod_Funbool_UpdateUploadWUC401 = True
            'Atualiza a tag Valor na tabela "Nome_Config" a partir de Nome_Modbus
            Dim dbNomeConfig As DAO.Recordset
            dbNomeConfig = gdbTrab.OpenRecordset(pstrNome & "_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If dbNomeConfig.EOF = False Then
                Do Until dbNomeConfig.EOF
                    Dim dbNome As DAO.Recordset
                    ' Modbus_End is spliced into the SQL unquoted, so it is compared as a number.
                    dbNome = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Config] WHERE Modbus_End = " & dbNomeConfig.Fields("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' The edit happens only when a Config row matches, but dbNome is closed in
                    ' both cases before moving to the next Modbus row.
                    If dbNome.EOF = False Then
                        dbNome.Edit()
                        dbNome.Fields("Valor").Value = dbNomeConfig.Fields("Valor").Value
                        ' Values below 32768 are divided by 10^decimal point. Example: 1234 with
                        ' decimal point 2 becomes 12.34. A decimal point outside 0..3 leaves the
                        ' copied value unscaled.
                        If dbNome.Fields("Tempontodecimal").Value Then
                            Select Case pintPontoDecimal
                                Case 0
                                    If dbNome.Fields("Valor").Value < 32767 Then
                                        dbNome.Fields("Valor").Value = dbNome.Fields("Valor").Value / 1
                                    Else
                                        ' A word of 32767 or more is treated as negative: its
                                        ' magnitude 65536 - v is divided by the factor and stored
                                        ' again as 65536 minus that result. With factor 1 this
                                        ' gives back v unchanged, e.g. 40000 gives -25536 and then
                                        ' 40000 again.
                                        dbNome.Fields("Valor").Value = -1 * ((65536 - dbNome.Fields("Valor").Value) / 1)
                                        dbNome.Fields("Valor").Value = 65536 - (dbNome.Fields("Valor").Value * -1)
                                    End If
                                Case 1
                                    If dbNome.Fields("Valor").Value < 32768 Then
                                        dbNome.Fields("Valor").Value = dbNome.Fields("Valor").Value / 10
                                    Else
                                        ' Example: 65526 with decimal point 1 gives (65536 -
                                        ' 65526) / 10 = 1, which is stored as 65536 - 1 = 65535.
                                        ' The download turns 65535 back into 65526.
                                        dbNome.Fields("Valor").Value = -1 * ((65536 - dbNome.Fields("Valor").Value) / 10)
                                        dbNome.Fields("Valor").Value = 65536 - (dbNome.Fields("Valor").Value * -1)
                                    End If
                                Case 2
                                    If dbNome.Fields("Valor").Value < 32768 Then
                                        dbNome.Fields("Valor").Value = dbNome.Fields("Valor").Value / 100
                                    Else
                                        dbNome.Fields("Valor").Value = -1 * ((65536 - dbNome.Fields("Valor").Value) / 100)
                                        dbNome.Fields("Valor").Value = 65536 - (dbNome.Fields("Valor").Value * -1)
                                    End If
                                Case 3
                                    If dbNome.Fields("Valor").Value < 32768 Then
                                        dbNome.Fields("Valor").Value = dbNome.Fields("Valor").Value / 1000
                                    Else
                                        dbNome.Fields("Valor").Value = -1 * ((65536 - dbNome.Fields("Valor").Value) / 1000)
                                        dbNome.Fields("Valor").Value = 65536 - (dbNome.Fields("Valor").Value * -1)
                                    End If
                            End Select
                        Else
                            ' Fields without a decimal point keep the copied number in both
                            ' branches; e.g. 40000 becomes -25536 and then 40000 again.
                            If dbNome.Fields("Valor").Value < 32767 Then
                                dbNome.Fields("Valor").Value = dbNome.Fields("Valor").Value / 1
                            Else
                                dbNome.Fields("Valor").Value = -1 * (65536 - dbNome.Fields("Valor").Value)
                                dbNome.Fields("Valor").Value = 65536 - (dbNome.Fields("Valor").Value * -1)
                            End If

                        End If
                        ' Commits the copied and scaled Valor before dbNome is closed.
                        dbNome.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
                    End If
                    dbNome.Close()
                    dbNomeConfig.MoveNext()
                Loop
            End If
            dbNomeConfig.Close()
        Catch ex As Exception
            Mod_Funbool_UpdateUploadWUC401 = False
        End Try

    End Function

    ''' <summary>
    ''' Writes psngValue as text into Valor of the Config row whose Mnemonico matches. Returns 1
    ''' unless Execute throws, in which case it returns 0. An update that matches no row is not an
    ''' error, so it still returns 1.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigWUC401(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        '---------------------------------------------------------------------------
        'Descrição     : função para atualizar Valor na Tabela de Config
        'Parâmetros    : pstrMnemonico
        '                psngValue 
        '---------------------------------------------------------------------------

        Try
            Dim bytIDEqui As Integer
            Dim strNomeEqui As String
            bytIDEqui = 0
            strNomeEqui = vbNullString
            Sub_GetIDandNomeEqui(bytIDEqui, strNomeEqui)

            MDBFunInt_UpdateConfigWUC401 = 1

            ' CStr formats the Single with the current culture, so the decimal separator follows
            ' the regional settings, e.g. 12.5 may be stored as "12,5". Apostrophes in the
            ' mnemonic are doubled to keep the SQL literal intact.
            gdbTrab.Execute("UPDATE [" & strNomeEqui & "_Config] SET Valor = '" & CStr(psngValue) & "'" &
                           " WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & _
                            "'; ")

        Catch ex As Exception
            MDBFunInt_UpdateConfigWUC401 = 0
        End Try

    End Function

    ''' <summary>
    ''' Sends every writable Config value to the device one register at a time, then sends the
    ''' configuration name and date-time. Returns True only when every frame got an accepted reply;
    ''' every early exit leaves the result False and hides the progress UI.
    ''' </summary>
    Public Function FunBln_DownConfigWUC401() As Boolean

        Dim i As Integer = 0 : Dim strBuffOut As String = CStr(0) : Dim strBuffIn As String = CStr(0) : Dim strComando As String = CStr(0) : Dim vartemp As String = CStr(0)
        Dim dbcfg As DAO.Recordset
        Dim ID_Equi As Integer = 0 : Dim strNomeEqui As String = String.Empty

        ' Any runtime error below jumps to ErrHandler. Because the result was set to False first,
        ' that path always reports failure.
        On Error GoTo ErrHandler

        FunBln_DownConfigWUC401 = False
        Application.UseWaitCursor = True
        Dim szNomeConfig As String = String.Empty
        Dim szDtConfig As String = String.Empty
        Dim szNomeDtConfig As String = String.Empty
        Dim nPasso As Integer = 0
        Sub_GetConfigurationNameAndDataTime(szNomeConfig, szDtConfig)
        ' The combined name and date-time text is sent in the last frame, after all registers have
        ' been written.
        szNomeDtConfig = szNomeConfig & szDtConfig

        ' Retorna ID e Nome do Equipamento conectado.
        Sub_GetIDandNomeEqui(ID_Equi, strNomeEqui)
        ' Escrita = -1 is the Access value for True, so only writable rows are sent, in ascending
        ' register order.
        strComando = "SELECT * FROM [" & strNomeEqui & "_Config] Where Escrita = -1 ORDER BY Offset ASC; "
        nPasso = 1 : Dim req_byte As Int16 = 0
        Dim ncont As Integer = 0
        dbcfg = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ncont = 0
        If dbcfg.EOF = False Then
            ' A DAO dynaset reports its full RecordCount only after MoveLast, so the cursor is
            ' moved to the end to count the rows and then returned to the first row.
            dbcfg.MoveLast()
            ncont = dbcfg.RecordCount
            dbcfg.MoveFirst()
        End If
        Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        ' The progress total is the row count plus one step (nPasso) for the final name/date-time
        ' frame.
        Sub_SettingPartProg(1, ncont + nPasso)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = ncont + nPasso

        strComando = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PD01' ;" 'Mostra um registro.
        ' The PD01 value sets the factor for every decimal-point row. Because it is a Single, a
        ' value such as 1.5 matches none of the Select Case branches, and those rows then keep the
        ' plain CInt of Valor.
        Dim sngPontoDecimal As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strComando, "Mnemonico")
        frmMain.sbStatusBar_Panel3.Visible = True : Dim lvalue As Long = 0 : Dim intValor As Integer = 0

        If Not dbcfg.EOF Then
            Do While Not dbcfg.EOF

                sub_RxTxImg(False)
                lvalue = lvalue + 1
                sub_UpdatePrgBar(lvalue, False)
                frmMain.sbStatusBar_Panel3.Value = lvalue

                ' The Offset becomes the register address in the write frame.
                Dim bytOffSet As Integer = dbcfg.Fields("Offset").Value
                If Not IsDBNull(dbcfg.Fields("Valor").Value) Then
                    ' CInt rounds to the nearest integer, with halves going to the even number, so
                    ' 12.5 gives 12. This value is what is sent whenever the branches below do not
                    ' overwrite it.
                    intValor = CInt(dbcfg.Fields("Valor").Value)
                Else
                    intValor = 0
                End If

                If IsDBNull(dbcfg.Fields("Valor").Value) Then
                    ' A null Valor is sent as 0.
                ElseIf dbcfg.Fields("Valor").Value < 32768 Then

                    If dbcfg.Fields("TemPontoDecimal").Value = True Then
                        Dim bFields As Boolean
                        ' Under Option Compare Text these comparisons ignore case, so "rm01" also
                        ' matches.
                        bFields = (dbcfg.Fields("Mnemonico").Value = "RM01") _
                                Or (dbcfg.Fields("Mnemonico").Value = "RM02") _
                                Or (dbcfg.Fields("Mnemonico").Value = "RL01") _
                                Or (dbcfg.Fields("Mnemonico").Value = "RL02")

                        ' RM01, RM02, RL01 and RL02 are sent as CInt of the stored value. Other
                        ' decimal-point fields are multiplied by the decimal-point factor, as the
                        ' upload divided them. Example: 12.5 with decimal point 1 is sent as 125.
                        If Not bFields Then
                            Select Case sngPontoDecimal
                                Case 0
                                    intValor = CInt(dbcfg.Fields("Valor").Value * 1)
                                Case 1
                                    intValor = CInt(dbcfg.Fields("Valor").Value * 10)
                                Case 2
                                    intValor = CInt(dbcfg.Fields("Valor").Value * 100)
                                Case 3
                                    intValor = CInt(dbcfg.Fields("Valor").Value * 1000)
                            End Select
                        End If
                    Else
                        intValor = CInt(dbcfg.Fields("Valor").Value)
                    End If
                Else
                    Dim intValTemp As Decimal = 0
                    ' For a stored word of 32768 or more, intValTemp is the negative value v -
                    ' 65536. Multiplying it by the factor and adding 65536 reverses the upload.
                    ' Example: 65535 with decimal point 1 gives -1, then -10, then 65526.
                    intValTemp = (65536 - CInt(dbcfg.Fields("Valor").Value)) * -1
                    Dim bFields As Boolean
                    bFields = (dbcfg.Fields("Mnemonico").Value = "RM01") _
                            Or (dbcfg.Fields("Mnemonico").Value = "RM02") _
                            Or (dbcfg.Fields("Mnemonico").Value = "RL01") _
                            Or (dbcfg.Fields("Mnemonico").Value = "RL02")

                    ' Above 32767, the four RM/RL mnemonics keep the CInt value taken from Valor.
                    ' Any other mnemonic is rewritten.
                    If Not CBool(bFields) Then
                        If dbcfg.Fields("TemPontoDecimal").Value = True Then
                            Select Case sngPontoDecimal
                                Case 0
                                    intValor = intValTemp * 1
                                Case 1
                                    intValor = intValTemp * 10
                                Case 2
                                    intValor = intValTemp * 100
                                Case 3
                                    intValor = intValTemp * 1000
                            End Select
                            intValor = 65536 - ((intValor * -1))
                        Else : intValor = intValTemp * 1
                            intValor = 65536 - ((intValor * -1))
                        End If

                    End If
                End If
                vartemp = vbNullString
                ' Builds a function 6 (write single register) frame: device ID, 6, offset high and
                ' low bytes, value high and low bytes. Example: offset 300 gives bytes 1 and 44,
                ' and value 1234 gives bytes 4 and 210.
                vartemp = Chr(gbytID) & Chr(6) & Chr(bytOffSet \ 256) & Chr(CInt(bytOffSet Mod 256)) & Chr(intValor \ 256) & Chr(CInt(intValor Mod 256))
                ' req_byte is the fourth argument of MCO_FunboolEnvRecDado. It starts at 0 and is
                ' not reset per row, so once a TS01 row with Valor of 8 or less sets it to 8,
                ' later rows are sent with 8 too.
                If dbcfg.Fields("Mnemonico").Value.ToString = "TS01" AndAlso Not IsDBNull(dbcfg.Fields("Valor").Value) AndAlso dbcfg.Fields("Valor").Value <= 8 Then
                    req_byte = 8
                End If
                strBuffIn = ""
                ' There are up to gbytNumRetrans + 1 attempts. A failed send, a bad CRC or an
                ' exception reply ends the whole download. Only a reply of two characters or fewer
                ' falls through to the next attempt.
                For i = 1 To gbytNumRetrans + 1
                    If Not MCO_FunboolEnvRecDado(CByte(i), vartemp, strBuffIn, req_byte, False, 50) Then
                        MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close() : Application.UseWaitCursor = False : frmMain.sbStatusBar_Panel3.Visible = False
                        dbcfg.Close()
                        Exit Function
                    Else
                        ' Connection types below 2 pump the message loop so the window keeps
                        ' repainting between frames.
                        If gbytTipoConexao < 2 Then Application.DoEvents()
                        ' The reply passes through MCO_Sub_GeraCRC_TCP_Com before its length and
                        ' CRC are checked.
                        Call MCO_Sub_GeraCRC_TCP_Com(strBuffIn)
                        If Len(strBuffIn) > 2 Then
                            If MCO_funbool_ComparaCRC(strBuffIn) Then

                                ' &H86 is function 6 with the Modbus exception bit (&H80) set, and
                                ' the third byte holds the exception code. Any other function byte
                                ' counts as an accepted write.
                                If Not Asc(Mid(strBuffIn, 2, 1)) = &H86 Then Exit For

                                If Asc(Mid(strBuffIn, 2, 1)) = &H86 Then
                                    ' For equipment ID 11, exception code 6 gets a dedicated
                                    ' message saying the configuration is being edited by another
                                    ' user. All other cases show the code number.
                                    If ID_Equi = 11 Then
                                        If Asc(Mid(strBuffIn, 3, 1)) = 6 Then
                                            MsgBox("Não é possível validar a alteração, pois a configuração esta sendo " &
                                                    "editada por outro usuário.", MsgBoxStyle.Information)
                                        Else
                                            MsgBox((GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strBuffIn, 3, 1)))) _
                                                    & "", MsgBoxStyle.Information)
                                        End If
                                    Else
                                        MsgBox((GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strBuffIn, 3, 1)))) _
                                                & "", MsgBoxStyle.Information)
                                    End If


                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close() : frmMain.sbStatusBar_Panel3.Visible = False
                                    dbcfg.Close()
                                    Exit Function
                                End If
                            Else

                                ' A CRC mismatch aborts at once instead of retrying.
                                MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                                dbcfg.Close()
                                Application.UseWaitCursor = False
                                frmPrgBar.Close() : frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                    End If
                    ' This is true only on the last pass, which is reached when every reply was
                    ' too short.
                    If i > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        dbcfg.Close()
                        Application.UseWaitCursor = False
                        frmPrgBar.Close() : frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next
                dbcfg.MoveNext()
            Loop
        End If
        dbcfg.Close() : dbcfg = Nothing

        ' Advances the progress bar by the extra step reserved for the name/date-time frame.
        lvalue = lvalue + 1
        sub_UpdatePrgBar(lvalue, False)
        frmMain.sbStatusBar_Panel3.Value = lvalue

        Dim Maj As Integer = 0 : Dim Min As Integer = 0 : Dim Rev As Integer = 0
        FunGetFirmwareVersion(Maj, Min, Rev)
        ' And binds tighter than Or, so this means version 1.3 or later. For example, 1.2 uses the
        ' older "A" frame, while 1.3 and 2.0 use function 16.
        If Maj > 1 Or Maj = 1 And Min >= 3 Then

            ' Register count is the text length / 2 and the byte count is the length. Example: 20
            ' characters give 0, 10, 20. An odd length is first padded with one zero byte, so 21
            ' characters give 11 registers and 22 bytes.
            If Len(szNomeDtConfig) Mod 2 = 1 Then szNomeDtConfig = szNomeDtConfig & Chr(0)
            ' Function 16 (write multiple registers) to address &HAAAA: ID, 16, &HAA, &HAA,
            ' register count high and low bytes, byte count, then the text itself.
            vartemp = Chr(gbytID) & Chr(16) & Chr(&HAA) & Chr(&HAA) & Chr(CInt(Len(szNomeDtConfig) / 2 / 256)) &
                Chr(CInt(Len(szNomeDtConfig) / 2 Mod 256)) & Chr(Len(szNomeDtConfig)) & szNomeDtConfig
            req_byte = 6
        Else

            ' Older firmware takes the function byte "A" followed directly by the name/date-time
            ' text, with req_byte 4.
            vartemp = Chr(gbytID) & "A" & szNomeDtConfig
            req_byte = 4
        End If
        strBuffIn = ""
        For i = 1 To gbytNumRetrans + 1
            ' Same retry rules as the register loop. The last argument here is 0, where the
            ' register writes pass 50.
            If Not MCO_FunboolEnvRecDado(CByte(i), vartemp, strBuffIn, req_byte, False, 0) Then
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close() : Application.UseWaitCursor = False : frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else
                If gbytTipoConexao < 2 Then Application.DoEvents()
                MCO_Sub_GeraCRC_TCP_Com(strBuffIn)
                If Len(strBuffIn) > 2 Then

                    If MCO_funbool_ComparaCRC(strBuffIn) Then

                        ' Any function byte other than 193 (&HC1, which is "A" with the exception
                        ' bit set) or 144 (&H90, function 16 with it) ends the retries as accepted.
                        If Asc(Mid(strBuffIn, 2, 1)) <> 193 And Asc(Mid(strBuffIn, 2, 1)) <> 144 Then Exit For
                        If Asc(Mid(strBuffIn, 2, 1)) = 193 Or Asc(Mid(strBuffIn, 2, 1)) = 144 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strBuffIn, 3, 1))) & "", MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close() : frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else

                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close() : frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            End If
            If i > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close() : frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next
        ' Success path: closes the progress UI and reports True only after the final frame was
        ' accepted.
        frmPrgBar.Close() : frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DownConfigWUC401 = True
        Application.UseWaitCursor = False
        Exit Function

ErrHandler:

        ' The recordset may be open or Nothing depending on where the error happened, so it is
        ' closed only when set.
        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
        If dbcfg IsNot Nothing Then dbcfg.Close()
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function
#End Region

#Region "Sub de Atualização da Tab Canal "

    ''' <summary>
    ''' When frmWUC401_Config is open, makes sure frmWUC401_Dwl_Up is shown, then asks the config
    ''' form to save itself to the database. Nothing happens if the config form is not open.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWUC401()

        For Each Oframe As Form In My.Application.OpenForms
            If Oframe.Name = "frmWUC401_Config" Then
                With frmWUC401_Config
                    ' In a single-line If, everything after Else belongs to Else: an open
                    ' download/upload form is closed and shown again, and a closed one is just
                    ' shown.
                    If MGE_CheckIsFormOpened("frmWUC401_Dwl_Up") = False Then frmWUC401_Dwl_Up.Show() Else frmWUC401_Dwl_Up.Close() : frmWUC401_Dwl_Up.Show()
                    .FunBlnSalvarConfigDB_WUC401()
                End With
                Exit For
            End If
        Next

    End Sub
#End Region

#Region "Funções de Upload De WUC401"
    ''' <summary>
    ''' Reads all device registers into &lt;name&gt;_Modbus page by page, then copies them to
    ''' &lt;name&gt;_Config. Returns False on any port, send, CRC, exception or retry failure. It
    ''' still returns True when the final copy fails, after showing a message.
    ''' </summary>
    Public Function FunBlnUploadConfigWUC401() As Boolean

        ' *** Sequencia para Configurar *** 
        ' 1. verificação de porta
        ' 2. muda velocidade se branco
        ' 3. conecta a porta
        ' 4. fica dentro do laço para gerar os dados
        ' 5. envia e espera os dados de retorno
        ' 6. a cada bloco compara e se for diferente altera no banco de dados
        ' 7. aumenta o contador de recados, para não dá time se passar de 1000


        Dim bytContLoop As Integer = 0
        Dim bytNumRetrasTemp As Integer = 0
        Dim intNumPages As Integer = 0
        Dim intLastPos As Integer = 0
        Dim intBaseBlock As Integer = 0
        Dim bytHighDataPage As Integer = 0
        Dim bytLowDataPage As Integer = 0
        Dim bytHighUploadStartAddress As Integer = 0
        Dim bytLowUploadStartAddress As Integer = 0
        Dim bytHighUploadNumRegs As Integer = 0
        Dim bytLowUploadNumRegs As Integer = 0
        Dim bytMaxQueryModbus As Integer = 0
        Dim bytMaxQuerySite As Integer = 0
        Dim byteOffSetFileCopy As Integer = 0
        Dim byteOffSetModBus As Integer = 0
        Dim intValorOffSetModBus As Integer = 0
        Dim intValorOffSetModBusTmp As Integer = 0
        Dim intPontoDecimal As Int32 = 0
        Dim porta_ok As Boolean = False
        Dim strBufferApoio As String = String.Empty
        Dim strBuffIn As String = String.Empty
        Dim strComando As String = String.Empty
        Dim strMsgErr As String = String.Empty
        Dim intTotalUpload As Integer = 0

        FunBlnUploadConfigWUC401 = False

        gblnUpload = True

        '--- Verifica Paridade
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            ' The parity text is matched ignoring case. Any value other than EVEN or ODD gives no
            ' parity, always with 8 data bits and 1 stop bit.
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        ' faz verificação de Porta 
        porta_ok = False : strMsgErr = Nothing
        MCO_SubChecaPortaCom(porta_ok, strMsgErr)
        ' A True porta_ok is handled as a failure: strMsgErr is shown and polling is turned off.
        If porta_ok = True Then
            MsgBox(strMsgErr, vbCritical, gcstPrgExcp) : Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If
        ' conecta Porta
        If gbytTipoConexao < 2 Then

            ' Connection types below 2 set up the port from the baud rate, port settings and port
            ' number. Type 2 calls sub_ConnectEneth, and other values do neither.
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then

            sub_ConnectEneth()

        End If

        Application.UseWaitCursor = True

        ' inicia barra de progresso 
        frmPrgBar.Show()
        If MGE_CheckIsFormOpened("frmWUC401_Config") = True Then
            ' The config form is closed before its data is overwritten by the upload.
            frmWUC401_Config.Close()
        End If
        sub_EnableImg(True) : frmPrgBar.Show()
        frmPrgBar.imgRXOff.BringToFront()
        frmMain.sbStatusBar_Panel3.Visible = True

        ' Retorna ID e Nome do Equipamento conectado.
        Dim ID_Equi As Integer = 0
        Dim strNomeEqui As String = String.Empty
        Sub_GetIDandNomeEqui(ID_Equi, strNomeEqui)

        ' faz a barra de progresso 
        strComando = "SELECT * FROM [" & strNomeEqui & "_Modbus] ; "
        Dim dbCfg As DAO.Recordset
        dbCfg = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If dbCfg.EOF = False Then
            dbCfg.MoveFirst() : dbCfg.MoveLast()
            ' The row count of <name>_Modbus sets how many registers are read.
            intLastPos = dbCfg.RecordCount
        End If
        dbCfg.Close()

        strBufferApoio = vbNullString
        ' There is one page per 100 registers plus a last partial page. Example: 250 rows give 3
        ' pages, and the last one reads 50 registers.
        intNumPages = intLastPos \ 100 + 1
        intBaseBlock = intLastPos Mod 100

        Sub_SettingPartProg(2, intNumPages)

        frmMain.sbStatusBar_Panel3.Minimum = 0 '--- Inicializa barra de progresso 
        frmMain.sbStatusBar_Panel3.Maximum = intNumPages '--- Inicializa barra de progresso
        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

        ' An exact multiple of 100 would leave an empty last page, so it is dropped and the last
        ' page reads 100. Example: 200 rows give 2 pages of 100. With zero rows there is one page
        ' asking for 0 registers.
        If intBaseBlock = 0 And Not intNumPages = 1 Then
            intNumPages = intNumPages - 1
            intBaseBlock = 100
        End If

        For bytContLoop = 1 To intNumPages

            If bytContLoop <= intNumPages - 1 Then
                ' The start address (page - 1) * 100 is split into bytes. Example: page 4 gives
                ' 300, which is high byte 1 and low byte 44.
                bytHighUploadStartAddress = CInt((((bytContLoop - 1) * 100) \ &H100))
                bytLowUploadStartAddress = ((bytContLoop - 1) * 100) Mod &H100
                bytHighUploadNumRegs = 0 : bytLowUploadNumRegs = 100 '--- o número máximo de registros que podem ser lidos de uma vez é 125
                strBufferApoio = Chr(gbytID) & Chr(&H3) & Chr(bytHighUploadStartAddress) & Chr(bytLowUploadStartAddress) & Chr(bytHighUploadNumRegs) & Chr(bytLowUploadNumRegs)
            Else
                ' Both branches compute the same address; only the register count intBaseBlock
                ' differs from full pages.
                If intNumPages = 1 And intBaseBlock <> 0 Then
                    bytHighUploadStartAddress = CInt((((bytContLoop - 1) * 100) \ &H100))
                    bytLowUploadStartAddress = ((bytContLoop - 1) * 100) Mod &H100
                Else
                    bytHighUploadStartAddress = CInt((((bytContLoop - 1) * 100) \ &H100))
                    bytLowUploadStartAddress = ((bytContLoop - 1) * 100) Mod &H100
                End If
                bytHighUploadNumRegs = 0 : bytLowUploadNumRegs = intBaseBlock
                strBufferApoio = Chr(gbytID) & Chr(&H3) & Chr(bytHighUploadStartAddress) & Chr(bytLowUploadStartAddress) & Chr(bytHighUploadNumRegs) & Chr(bytLowUploadNumRegs)
            End If
            '--- Coloca informações na variáveis em byte 
            bytMaxQuerySite = CShort((bytHighUploadNumRegs * &H100 + bytLowUploadNumRegs) * 2 + 5)
            intTotalUpload = intTotalUpload + 1
            sub_UpdatePrgBar(intTotalUpload, False)
            frmMain.sbStatusBar_Panel3.Value = intTotalUpload
            For bytNumRetrasTemp = 1 To gbytNumRetrans + 1

                strBuffIn = vbNullString : sub_RxTxImg(False)

                ' The reply size passed in bytMaxQuerySite is 2 bytes per register plus 5 (ID,
                ' function, byte count and two CRC bytes). Example: 100 registers give 205.
                If Not MCO_FunboolEnvRecDado(CByte(bytNumRetrasTemp), strBufferApoio, strBuffIn, CShort(bytMaxQuerySite), False, 100) Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close() : frmMain.sbStatusBar_Panel3.Visible = False : Application.UseWaitCursor = False : Exit Function
                Else

                    MCO_Sub_GeraCRC_TCP_Com(strBuffIn)

                    If Len(strBuffIn) > 2 Then
                        If MCO_funbool_ComparaCRC(strBuffIn) Then

                            ' &H83 is function 3 with the exception bit set. Any other function
                            ' byte is parsed as register data.
                            If Not Asc(Mid(strBuffIn, 2, 1)) = &H83 Then
                                byteOffSetFileCopy = (bytContLoop - 1) * 100
                                ' The third byte is the data byte count, and the register data
                                ' starts at the fourth character.
                                bytMaxQueryModbus = Asc(Mid(strBuffIn, 3, 1))
                                strBuffIn = Mid(strBuffIn, 4, bytMaxQueryModbus)

                                ' The last offset covered is the start plus half the byte count
                                ' minus one. Example: page 2 with 200 bytes covers offsets 100 to
                                ' 199.
                                intLastPos = CInt(byteOffSetFileCopy + (bytMaxQueryModbus / 2) - 1)

                                strComando = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Offset >= " & byteOffSetFileCopy & " AND Offset <= " & intLastPos & " ORDER BY Offset ASC ;"
                                dbCfg = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If dbCfg.EOF = False Then
                                    byteOffSetModBus = 1
                                    Do Until dbCfg.EOF
                                        dbCfg.Edit()
                                        ' The PD01 word is kept in intPontoDecimal for the scaling
                                        ' step. It stays 0 when no PD01 row is read.
                                        If StrComp(dbCfg.Fields("Mnemonico").Value, "PD01", vbTextCompare) = 0 Then
                                            'PD01 ' Ponto Decimal Para As Variáveis
                                            intPontoDecimal = Asc(Mid(strBuffIn, byteOffSetModBus, 1)) * 256 + Asc(Mid(strBuffIn, byteOffSetModBus + 1, 1))
                                        End If
                                        ' Each row, in Offset order, takes the next two bytes as a
                                        ' big-endian word. This matches only when the table's
                                        ' offsets in the range are consecutive.
                                        intValorOffSetModBusTmp = Asc(Mid(strBuffIn, byteOffSetModBus, 1)) * 256 + Asc(Mid(strBuffIn, byteOffSetModBus + 1, 1))
                                        intValorOffSetModBus = intValorOffSetModBusTmp
                                        dbCfg.Fields("Valor").Value = intValorOffSetModBus
                                        byteOffSetModBus = byteOffSetModBus + 2
                                        dbCfg.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
                                        dbCfg.MoveNext()
                                    Loop

                                End If
                                ' Once a page is stored, no more attempts are made for it.
                                dbCfg.Close()
                                '--- Registros atualizados com sucesso, logo pode sair do "for"
                                Exit For
                            ElseIf Asc(Mid(strBuffIn, 2, 1)) = &H83 Then '--- erro entre upload e o db do equipamento , "serial"

                                MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strBuffIn, 3, 1))) &
                                        vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)

                                frmPrgBar.Close() : Application.UseWaitCursor = False : frmMain.sbStatusBar_Panel3.Visible = False
                                ' Both the request and the reply are logged through DebugBin
                                ' before leaving.
                                Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferApoio)) : Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBuffIn))
                                Exit Function
                            End If
                        Else ' ocorreu erro de CRC 
                            MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)

                            frmPrgBar.Close() : Application.UseWaitCursor = False : frmMain.sbStatusBar_Panel3.Visible = False
                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferApoio)) : Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBuffIn))
                            Exit Function
                        End If ' End check crc
                    End If ' check LEN
                End If

                ' This is reached only on the last attempt, after every reply was two characters
                ' or fewer.
                If bytNumRetrasTemp > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                    frmPrgBar.Close() : Application.UseWaitCursor = False : frmMain.sbStatusBar_Panel3.Visible = False
                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferApoio)) : Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBuffIn))
                    Exit Function
                End If
            Next bytNumRetrasTemp
        Next bytContLoop
        '--- Atualiza nos dados tabela Canal "Nome_Config"        
        If Not Mod_Funbool_UpdateUploadWUC401(intPontoDecimal, strNomeEqui) Then
            ' The message is shown but the function goes on and still returns True.
            MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False
        End If
        ' After the upload the status label shows Offline.
        frmMain.stBarLblOnOff.Text = "Offline"
        frmPrgBar.Close() : Application.UseWaitCursor = False : frmMain.sbStatusBar_Panel3.Visible = False
        FunBlnUploadConfigWUC401 = True

    End Function
    ''' <summary>
    ''' Returns the Offset of the Config row whose Mnemonico equals pstrMnemonico. Returns -1 when
    ''' there is no row, the Offset is null, or any exception is thrown.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetWUC401(ByVal pstrMnemonico As String) As Integer


        Try
            ' Get Values.
            Dim ocn As New Data.OleDb.OleDbConnection
            Dim ocm As New Data.OleDb.OleDbCommand
            ' Opens its own Jet OLE DB connection to Trab.mdb rather than using gdbTrab.
            ocn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            If ocn.State = ConnectionState.Closed Then ocn.Open()
            Dim bytIDEqui As Integer = 0 : Dim strNomeEqui As String = ""
            ' Retorna ID e Nome do Equipamento conectado.
            Sub_GetIDandNomeEqui(bytIDEqui, strNomeEqui)

            ocm.Connection = ocn
            ocm.CommandText = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = ?; "
            ' OLE DB binds ? placeholders by position, so the parameter name plays no part in
            ' matching.
            ocm.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)
            Dim dr As Data.OleDb.OleDbDataReader = ocm.ExecuteReader
            ' When no row matches, Read returns False and -1 is returned.
            If dr.Read() AndAlso Not IsDBNull(dr("Offset")) Then ' Read the first (only) record.
                MDBFunInt_GetOffsetWUC401 = CInt(dr("Offset"))
            Else
                MDBFunInt_GetOffsetWUC401 = -1 ' Return invalid value in case of error.
            End If
            dr.Close() : ocm.Dispose()
            ocn.Dispose()
        Catch ex As Exception

            ' The same -1 is used for errors and for a missing row, so callers cannot tell the two
            ' apart.
            MDBFunInt_GetOffsetWUC401 = -1 ' Return invalid value in case of error.
        End Try

    End Function
#End Region

End Module
