' Queues calibration and serial-number commands for a connected device and shows calibration tabs
' that depend on the logged-in user's level. Each command handler does the same steps. It refuses
' while polling is running, then continues only when bit 1 of gintOnLineStatus is set. It appends
' a slot to the shared gAsyncCmmdSend array and fills in a telegram, a 1000 timeout and a command
' index. funBlnUpdateCanais copies channel values from the equipment's Modbus table into the PT100
' grid. Option Compare Text makes plain string comparisons, such as the StrComp on the read button
' caption, ignore case.
Option Compare Text

Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    Dim iL() As Integer = {1, 2, 3}


    ''' <summary>
    ''' InitializeComponent must run first, because the later calls and the MdiParent assignment
    ''' work on controls it creates. The default instance of frmMain is shown so this child has a
    ''' visible MDI container.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

        '// Executa as configurações da tela.
        Sub_InicializaForm()

        '// Atualiza o idioma da tela.
        Sub_AtualizaLinguafrmGeneralCalibration()
    End Sub

    ''' <summary>
    ''' Queues a telegram of eight characters: the device id, "@", the password high and low bytes,
    ''' command byte 18, sub-command 11, and two zero bytes. For example, a password of 1000 gives
    ''' 1000 \ 256 = 3 and 1000 Mod 256 = 232. The queued entry carries command index 55.
    ''' </summary>
    Private Sub cmdCorrPT100mAC12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strTelegram As String

        lngIndex = 0
        strTelegram = ""

        ' While polling is active, a localized message is shown and nothing is queued.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only bit 1 is tested, so other status bits such as 64 from the read toggle do not affect
        ' queuing. When the bit is clear the click does nothing and gives no message.
        If gintOnLineStatus And 1 Then
            Dim strCheckSum As String = ""

            ' UBound + 1 adds exactly one slot at the end, and Preserve keeps the entries already
            ' queued. UBound needs gAsyncCmmdSend to exist as an array already.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Two zero characters fill the last two positions of the telegram.
            strCheckSum = Chr(0) + Chr(0)
            strTelegram = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(11) + strCheckSum

            gAsyncCmmdSend(lngIndex).Buffer = strTelegram
            gAsyncCmmdSend(lngIndex).TimeOut = 1000 '// Colocado o valor do timeout para 1 segundo (devido a atualizacao da porta serial por http)
            gAsyncCmmdSend(lngIndex).CommandIndex = 55
        End If
    End Sub
    ''' <summary>
    ''' Same telegram layout as the handler above, with sub-command byte 13 and command index 57.
    ''' </summary>
    Private Sub cmdCorrPT100mAC14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strTelegram As String

        lngIndex = 0
        strTelegram = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            Dim strCheckSum As String = ""

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCheckSum = Chr(0) + Chr(0)
            strTelegram = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(13) + strCheckSum

            gAsyncCmmdSend(lngIndex).Buffer = strTelegram
            gAsyncCmmdSend(lngIndex).TimeOut = 1000 '// Colocado o valor do timeout para 1 segundo (devido a atualizacao da porta serial por http)
            gAsyncCmmdSend(lngIndex).CommandIndex = 57
        End If
    End Sub
    ''' <summary>
    ''' Same telegram layout, with sub-command byte 14 and command index 58.
    ''' </summary>
    Private Sub cmdCorrPT100mAC15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strTelegram As String

        lngIndex = 0
        strTelegram = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            Dim strCheckSum As String = ""

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCheckSum = Chr(0) + Chr(0)
            strTelegram = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(14) + strCheckSum

            gAsyncCmmdSend(lngIndex).Buffer = strTelegram
            gAsyncCmmdSend(lngIndex).TimeOut = 1000 '// Colocado o valor do timeout para 1 segundo (devido a atualizacao da porta serial por http)
            gAsyncCmmdSend(lngIndex).CommandIndex = 58
        End If
    End Sub
    ''' <summary>
    ''' Same telegram layout, with sub-command byte 15 and command index 59.
    ''' </summary>
    Private Sub cmdCorrPT100mAC16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strTelegram As String

        lngIndex = 0
        strTelegram = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            Dim strCheckSum As String = ""

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCheckSum = Chr(0) + Chr(0)
            strTelegram = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(18) + Chr(15) + strCheckSum

            gAsyncCmmdSend(lngIndex).Buffer = strTelegram
            gAsyncCmmdSend(lngIndex).TimeOut = 1000 '// Colocado o valor do timeout para 1 segundo (devido a atualizacao da porta serial por http)
            gAsyncCmmdSend(lngIndex).CommandIndex = 59
        End If
    End Sub
    ''' <summary>
    ''' Toggles on the button caption. "Ler" sets bit 64 of gintOnLineStatus and changes the caption
    ''' to "Parar". Any other caption clears bit 64 and restores "Ler". Other status bits are left
    ''' unchanged in both branches.
    ''' </summary>
    Private Sub cmdLerPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerPT100_1.Click
        If StrComp(cmdLerPT100_1.Text, "Ler") = 0 Then
            '' pode ler
            gintOnLineStatus = gintOnLineStatus Or 64
            cmdLerPT100_1.Text = "Parar"
        Else
            '' deve parar
            cmdLerPT100_1.Text = "Ler"
            ' And Not 64 clears only bit 64. For example, a status of 65 becomes 1, so the online
            ' bit stays set.
            gintOnLineStatus = gintOnLineStatus And Not 64
        End If

    End Sub

    ''' <summary>
    ''' Works in two queries. The first finds the Offset of the EAI1 row, or keeps 0 if there is no
    ''' such row. The second selects every row whose Offset lies in the range of TotalInput entries
    ''' starting there, and writes each Valor into grid rows 0, 1, 2 and so on in recordset order.
    ''' It returns True only if at least one row was copied. It returns False when the input count
    ''' is 0 or no rows match.
    ''' </summary>
    Public Function funBlnUpdateCanais() As Boolean
        Dim blnOK As Boolean = False
        Dim Offset As Integer = 0
        Dim idequi  As Integer = 0
        Dim TotalInput As Integer = 0
        Dim nomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(idequi, nomeEqui)

        Dim sql As String

        ' The table name is the equipment name followed by _Modbus, wrapped in brackets so that
        ' names with spaces still resolve.
        sql = "SELECT * FROM [" & nomeEqui & "_Modbus] WHERE Mnemonico = 'EAI1' ; "

        Dim rst As DAO.Recordset = gdbTrab.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rst.EOF Then 'checa se foi achado o primeiro registro
            Offset = rst.Fields.Item("Offset").Value

        End If

        ' The recordset is closed before the variable is reused for the range query.
        rst.Close() 'fecha a tabela

        ' A total of zero inputs ends the function early with False, before any grid cell is
        ' touched.
        TotalInput = MCO_FunInt_GetTotalInput(idequi)

        If TotalInput = 0 Then
            Return blnOK
        End If

        ' The bounds are inclusive. For example, Offset 40 with 16 inputs selects Offset 40
        ' through 55, which is 16 rows.
        sql = "SELECT * FROM [" & nomeEqui & "_Modbus] WHERE Offset >= " & Offset & " AND Offset <= " & Offset + TotalInput - 1 & ""

        rst = gdbTrab.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rst.EOF Then
            Dim indice As Integer = 0
            ' The grid must already hold at least as many rows as the query returns, because
            ' Rows.Item(indice) is indexed directly and no rows are added here.
            While Not rst.EOF
                Dim v As Single
                ' Valor is converted to Single before it is stored in the cell.
                v = rst.Fields.Item("Valor").Value
                dgPT100_Canais.Rows.Item(indice).Cells.Item("Valor").Value = v

                indice = indice + 1
                rst.MoveNext()
            End While
            dgPT100_Canais.Refresh()
            blnOK = True
        End If
        rst.Close() 'fecha a tabela

        Return blnOK

    End Function

    Private Sub dgPT100_Canais_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPT100_Canais.CellContentClick

    End Sub

    ''' <summary>
    ''' Sends the serial number from the numeric control. The telegram holds the id, "@", the
    ''' password bytes, command byte 24, byte 0, and the serial as a high byte and a low byte. For
    ''' example, 12345 gives 48 and 57. Unlike the calibration commands, no trailing zero bytes are
    ''' appended. The entry carries command index 85.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngIndex As Long
        Dim strTelegram As String

        lngIndex = 0
        strTelegram = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then

            '// Atribui a mensagem que será enviado para o equipamento.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' The serial value is split with integer division and Mod by 256, which gives the
            ' big-endian byte order used for the password as well.
            strTelegram = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(24) + Chr(0) + Chr(nUDSerial.Value \ 256) + Chr(nUDSerial.Value Mod 256)

            gAsyncCmmdSend(lngIndex).Buffer = strTelegram
            gAsyncCmmdSend(lngIndex).TimeOut = 1000 '// Colocado o valor do timeout para 1 segundo (devido a atualizacao da porta serial por http)
            gAsyncCmmdSend(lngIndex).CommandIndex = 85
        End If
    End Sub


    Private Sub TextBox16_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZeroCorrente_20mA_C13.TextChanged

    End Sub

    ''' <summary>
    ''' One handler serves all sixteen zero-current buttons. C1 through C16 map to analog input 0
    ''' through 15 and to command index 88 through 103, so the index is always the input plus 88.
    ''' For example, C5 gives input 4, index 92 and command bytes 6 then 4.
    ''' </summary>
    Private Sub cmdZeroCorrente_20mA_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroCorrente_20mA_C1.Click, cmdZeroCorrente_20mA_C16.Click, cmdZeroCorrente_20mA_C2.Click, cmdZeroCorrente_20mA_C15.Click, cmdZeroCorrente_20mA_C3.Click, cmdZeroCorrente_20mA_C14.Click, cmdZeroCorrente_20mA_C4.Click, cmdZeroCorrente_20mA_C13.Click, cmdZeroCorrente_20mA_C5.Click, cmdZeroCorrente_20mA_C12.Click, cmdZeroCorrente_20mA_C6.Click, cmdZeroCorrente_20mA_C11.Click, cmdZeroCorrente_20mA_C7.Click, cmdZeroCorrente_20mA_C10.Click, cmdZeroCorrente_20mA_C8.Click, cmdZeroCorrente_20mA_C9.Click
        Dim lngIndex As Long
        Dim strTelegram As String

        lngIndex = 0
        strTelegram = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            Dim strCheckSum As String = ""
            Dim intAnalogInput As Integer = 0

            ' The slot is allocated before the sender is identified, so each branch can set
            ' CommandIndex on the new entry directly.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            If sender.Equals(cmdZeroCorrente_20mA_C1) Then
                intAnalogInput = 0
                gAsyncCmmdSend(lngIndex).CommandIndex = 88
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C2) Then
                intAnalogInput = 1
                gAsyncCmmdSend(lngIndex).CommandIndex = 89
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C3) Then
                intAnalogInput = 2
                gAsyncCmmdSend(lngIndex).CommandIndex = 90
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C4) Then
                intAnalogInput = 3
                gAsyncCmmdSend(lngIndex).CommandIndex = 91
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C5) Then
                intAnalogInput = 4
                gAsyncCmmdSend(lngIndex).CommandIndex = 92
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C6) Then
                intAnalogInput = 5
                gAsyncCmmdSend(lngIndex).CommandIndex = 93
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C7) Then
                intAnalogInput = 6
                gAsyncCmmdSend(lngIndex).CommandIndex = 94
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C8) Then
                intAnalogInput = 7
                gAsyncCmmdSend(lngIndex).CommandIndex = 95
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C9) Then
                intAnalogInput = 8
                gAsyncCmmdSend(lngIndex).CommandIndex = 96
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C10) Then
                intAnalogInput = 9
                gAsyncCmmdSend(lngIndex).CommandIndex = 97
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C11) Then
                intAnalogInput = 10
                gAsyncCmmdSend(lngIndex).CommandIndex = 98
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C12) Then
                intAnalogInput = 11
                gAsyncCmmdSend(lngIndex).CommandIndex = 99
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C13) Then
                intAnalogInput = 12
                gAsyncCmmdSend(lngIndex).CommandIndex = 100
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C14) Then
                intAnalogInput = 13
                gAsyncCmmdSend(lngIndex).CommandIndex = 101
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C15) Then
                intAnalogInput = 14
                gAsyncCmmdSend(lngIndex).CommandIndex = 102
            ElseIf sender.Equals(cmdZeroCorrente_20mA_C16) Then
                intAnalogInput = 15
                gAsyncCmmdSend(lngIndex).CommandIndex = 103
            End If
            strCheckSum = Chr(0) + Chr(0)
            ' The command byte is 4 + 2 = 6, followed by the zero-based input number and two zero
            ' bytes.
            strTelegram = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(4 + 2) + Chr(intAnalogInput) + strCheckSum

            gAsyncCmmdSend(lngIndex).Buffer = strTelegram
            gAsyncCmmdSend(lngIndex).TimeOut = 1000 '// Colocado o valor do timeout para 1 segundo (devido a atualizacao da porta serial por http)
        End If
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrentePT100_C13.Click

    End Sub

    Private Sub cmdCorrentePT100_C8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrentePT100_C8.Click

    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCorrPT100_800_C6.TextChanged

    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCorrPT100_800_C7.TextChanged

    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCorrPT100_800_C10.TextChanged

    End Sub

    Private Sub gbCurrPT100_C4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbCurrPT100_C4.Enter

    End Sub

    ''' <summary>
    ''' Rebuilds the tab control from empty, adding the serial-change tab first and then the
    ''' general, current and PT100 tabs. Clearing first keeps repeated logins from adding duplicate
    ''' pages. It also fills the serial tab's label with instructions about sending a correct serial
    ''' number before registering the calibration in ADLogger.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        '' esconde aba de correnteinterna pois interna do econtrolador nao pode manualmente
        '' exibi alerta sobre a troca da serial
        '' e deixa fazer calibracao de tensao de corrente e de PT100
        Me.tabCalibracao.TabPages.Clear()
        Me.tabCalibracao.TabPages.Add(Me.TabTrocaSerial)
        Me.TabTrocaSerial.UseWaitCursor = False
        Me.tabCalibracao.TabPages.Add(Me.tabGeral)
        Me.tabGeral.UseWaitCursor = False
        Me.tabCalibracao.TabPages.Add(Me.tabCorrente)
        Me.tabGeral.UseWaitCursor = False
        Me.tabCalibracao.TabPages.Add(Me.tabPT100_1)
        Me.tabGeral.UseWaitCursor = False

        ' The instructions say which calibrations must not be registered: those with unacceptable
        ' AD values or an incorrect serial number. They also say to keep an existing valid serial
        ' when an instrument is calibrated again.
        Me.lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbNewLine &
        "calibrados para podermos detectar problemas com mais facilidade" & vbNewLine &
        "e melhorar o nosso processo." & vbNewLine &
        vbNewLine &
        "É muito importante que o número serial seja enviado corretamente" & vbNewLine &
        "para identificarmos os equipamentos irregulares." & vbNewLine &
        vbNewLine &
        "Atenção:" & vbNewLine &
        vbNewLine &
        "- Para equipamentos novos, envie o novo número serial" & vbNewLine &
        "  corretamente antes de registrar a calibração no ADLogger." & vbNewLine &
        vbNewLine &
        "- Para equipamentos que já possuem um número serial válido" & vbNewLine &
        "  e serão calibrados novamente, mantenha o mesmo número serial." & vbNewLine &
        vbNewLine &
        "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbNewLine &
        "  de AD não aceitáveis ou problemas no equipamento." & vbNewLine &
        vbNewLine &
        "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbNewLine &
        "  estiver incorreto (pressione Cancelar ao final da calibração" & vbNewLine &
        "  e altere o número serial antes de salvar novamente)."

    End Sub

    ''' <summary>
    ''' Same rebuild as the internal layout, but without the serial-change tab, so only the general,
    ''' current and PT100 tabs appear.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        '' exibi somente as abas que podem ser alteradas
        '' e mantem somente geral analogicas e PT100
        Me.tabCalibracao.TabPages.Clear()
        Me.tabCalibracao.TabPages.Add(Me.tabGeral)
        Me.tabGeral.UseWaitCursor = False
        Me.tabCalibracao.TabPages.Add(Me.tabCorrente)
        Me.tabGeral.UseWaitCursor = False
        Me.tabCalibracao.TabPages.Add(Me.tabPT100_1)
        Me.tabGeral.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Level 1 gets the internal tab layout, including the serial tab, and level 0 gets the
    ''' external layout. Both hide the login box, show the user's full name, and enable save and
    ''' calibration reset. Any other level changes nothing, so the login box stays visible.
    ''' </summary>
    Private Sub liberarCalibração()

        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            Me.lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            Me.cmdSalvar.Enabled = True
            Me.cmdResetCalib.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            Me.lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            Me.cmdSalvar.Enabled = True
            Me.cmdResetCalib.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Both fields must be non-empty before the credentials are checked. cmdSendPasswordCal runs
    ''' only when frmADLogger.verificarCadastro returns True.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If Me.txtUsuario.Text <> "" And Me.txtSenha.Text <> "" Then
            If frmADLogger.verificarCadastro(Me.txtUsuario.Text, Me.txtSenha.Text) Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the ADLogger form modally, so this form waits until that dialog closes.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub
End Class
