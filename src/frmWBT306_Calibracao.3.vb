' Handles the calibration form's actions that need no live hardware exchange: reading the stored
' DA2 value, logging in, queuing the calibration password command and choosing which tabs to show.
' Login runs through btnLogin_Click, which checks the credentials with frmADLogger and, on
' success, calls cmdSendPasswordCal to validate a password and append a command to the shared
' gAsyncCmmdSend array. liberarCalibração uses frmADLogger.loggedLevel to pick between the two tab
' layouts. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports System.IO.Ports
Imports System.Threading

Partial Public Class frmWBT306_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Codigo principal"

#Region "Métodos sem dependência de hardware real"

    Private Sub cmdLerDA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerDA2.Click
        Dim lngId As Long
        Dim strCommandSend As String
        lngId = 0
        strCommandSend = ""

        ' And 1 tests bit 0 of the status flags, and any nonzero result counts as True. When the
        ' bit is clear, the click does nothing.
        If gintOnLineStatus And 1 Then
            Dim id As Integer = 0
            Dim nomeEquipamento As String = ""
            Dim Sql As String = ""
            Dim gTbAligné1 As DAO.Recordset
            Dim intValorDA2 As Integer = 0

            Sub_GetIDandNomeEqui(id, nomeEquipamento)

            ' The table name is the equipment name plus the _Modbus suffix, so a name X reads
            ' table [X_Modbus]. Only rows whose Mnemonico is DA2 are selected.
            Sql = "SELECT * FROM [" & nomeEquipamento & "_Modbus] " & "Where Mnemonico = 'DA2' ; "

            gTbAligné1 = gdbTrab.OpenRecordset(Sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim gslSkOffS As Integer = 0
            With gTbAligné1
                ' Only the first matching row is read. When no row matches, a language-offset
                ' message is shown and the recordset is closed before leaving, so txt_DA2 keeps
                ' its old text.
                If Not .EOF Then
                    gslSkOffS = .Fields("Offset").Value
                    intValorDA2 = .Fields("Valor").Value
                Else
                    MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                    .Close()
                    Exit Sub
                End If
            End With

            gTbAligné1.Close()

            ' The Integer is implicitly converted to text for the box.
            txt_DA2.Text = intValorDA2
        End If
    End Sub

    ''' <summary>
    ''' Opens the logger form modally, so this form waits until it closes.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    Private Sub cmdSendPasswordCal()
        Dim lngId As Long
        Dim Command As String
        lngId = 0
        Command = ""

        If gintOnLineStatus And 1 Then
            Dim StrSenha As Integer = 0
            Dim Senha As Integer = 0
            Dim StrSenha1 As String = ""
            Dim StrSenhaConfirmar As String = ""

            getPassword(StrSenhaConfirmar)

            ' Non-numeric input and out-of-range input both reset gintSenhaCalibWBT306 to 0, show
            ' the same message and queue nothing.
            If IsNumeric(StrSenhaConfirmar) = True Then
                ' The 0 to 32767 range keeps the value in 15 bits, so it fits the two bytes built
                ' below.
                If CDbl(StrSenhaConfirmar) <= 32767 And CDbl(StrSenhaConfirmar) >= 0 Then
                    StrSenha = StrSenhaConfirmar
                    ' Splits the value into high and low bytes. For example, 1000 gives 1000 \ 256
                    ' = 3 and 1000 Mod 256 = 232, so the result is Chr(3) & Chr(232).
                    StrSenha1 = Chr(StrSenha \ 256) & Chr(StrSenha Mod 256)
                    gintSenhaCalibWBT306 = StrSenha
                Else
                    gintSenhaCalibWBT306 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    StrSenhaConfirmar = ""
                    Exit Sub
                End If
            Else
                gintSenhaCalibWBT306 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                StrSenhaConfirmar = ""
                Exit Sub
            End If


            ' Grows the shared command array by one slot. Preserve keeps the commands already
            ' queued, and the new command goes in the last index.
            lngId = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngId)


            ' The frame is the device ID byte, "@", the two password bytes and five zero bytes,
            ' nine characters in all.
            Command = Chr(gbytID) & "@" & StrSenha1 & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lngId).Buffer = Command
            gAsyncCmmdSend(lngId).TimeOut = 1000
            ' The command is tagged with index 504 and a 1000 timeout, which whatever reads
            ' gAsyncCmmdSend relies on.
            gAsyncCmmdSend(lngId).CommandIndex = 504
        End If
    End Sub

    ''' <summary>
    ''' Clearing first and then re-adding keeps a fixed tab order: serial change, general, control.
    ''' It also avoids duplicates when the layout is applied again.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()

        cmdDefault.Enabled = True

        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabControle)
        tabControle.UseWaitCursor = False


        '--------Tab Troca de serial----------------

        lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbCrLf & _
                                            "calibrados para podermos detectar problemas com mais facilidade" & vbCrLf & _
                                            "e melhorar o nosso processo." & vbCrLf & vbCrLf & _
                                            "É muito importante que o número serial seja enviado corretamente" & vbCrLf & _
                                            "para identificarmos os equipamentos irregulares." & vbCrLf & vbCrLf & _
                                            "Atenção:" & vbCrLf & vbCrLf & _
                                            "- Para equipamentos novos, envie o novo número serial" & vbCrLf & _
                                            "  corretamente antes de registrar a calibração no ADLogger." & vbCrLf & vbCrLf & _
                                            "- Para equipamentos que já possuem um número serial válido" & vbCrLf & _
                                            "  e serão calibrados novamente, mantenha o mesmo número serial." & vbCrLf & vbCrLf & _
                                            "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbCrLf & _
                                            "  de AD não aceitáveis ou problemas no equipamento." & vbCrLf & vbCrLf & _
                                            "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbCrLf & _
                                            "  estiver incorreto (pressione Cancelar ao final da calibração" & vbCrLf & _
                                            "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' This is the same layout without the serial-change tab, for limited access.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()

        cmdDefault.Enabled = True


        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabControle)
        tabControle.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Level 1 gets the internal layout and level 0 the external one. Any other level leaves the
    ''' panels and tabs unchanged.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then

            'Verifica se já está logado
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome

            'Habilita botões e abas para acesso total
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsInterno()

            'Libera para envio de senha
            gbCalibracao.Visible = True

        ElseIf frmADLogger.loggedLevel = 0 Then
            'Verifica se já está logado
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome

            'Habilita botões e abas para acesso limitado
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsExterno()

            'Libera para envio de senha
            gbCalibracao.Visible = True

        End If
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Both fields must be non-empty before the credentials are checked. A failed check sends
        ' nothing.
        If Not txtUsuario.Text = "" And Not txtSenha.Text = "" Then
            Dim senhaOk As Boolean = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If senhaOk = True Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub
#End Region


#End Region
End Class
