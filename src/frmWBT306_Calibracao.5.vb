' Handles part of a calibration form: it reads a stored DA2 value, queues a numeric calibration
' password for the device, and shows the calibration controls according to the login level
' reported by frmADLogger. The device actions run only when bit 0 of gintOnLineStatus is set. The
' password is not sent directly: it is appended as an entry to the shared gAsyncCmmdSend array,
' and this code only adds to that array. After a successful login check, the password command is
' queued. liberarCalibração then rebuilds the tab set, including the serial-number tab only for
' level 1.
Option Compare Text

Imports Garravel.frmMODBUS
Imports System.Math
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports DevExpress.XtraEditors
Imports Garravel.Nevron.Chart
Imports Garravel.Nevron.Chart.WinForm
Imports System.Linq
Partial Public Class frmWBT306_Calibracao
    Inherits System.Windows.Forms.Form

    Private Sub cmdLerDA2_Click(sender As System.Object, e As System.EventArgs) Handles cmdLerDA2.Click
        Dim lngTam As Long = 0
        ' Bit 0 of gintOnLineStatus gates the read; when it is clear the click does nothing.
        If (gintOnLineStatus And 1) <> 0 Then
            Dim Id As Integer = 0
            Dim nomeEqui As String = ""
            Sub_GetIDandNomeEqui(Id, nomeEqui)

            Dim Query As String
            Dim rDA2 As DAO.Recordset
            Dim da2 As Integer = 0

            ' The table name depends on the equipment, so each equipment has its own
            ' "<name>_Modbus" table, and the DA2 row is looked up by its mnemonic.
            Query = "SELECT * FROM [" & nomeEqui & "_Modbus] Where Mnemonico = 'DA2' ; "
            rDA2 = gdbTrab.OpenRecordset(Query, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' When no DA2 row exists, the recordset is closed before leaving, and the text box
            ' keeps its previous value.
            If (Not rDA2.EOF) Then
                Dim lclOffset As Integer = CInt(rDA2.Fields("Offset").Value)
                da2 = CInt(rDA2.Fields("Valor").Value)
            Else
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                rDA2.Close()
                Exit Sub
            End If

            rDA2.Close()
            txt_DA2.Text = CStr(da2)
        End If

    End Sub
    Private Sub btnADLogger_Click(sender As System.Object, e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub
    Private Sub cmdSendPasswordCal()
        Dim lngTam As Long = 0
        Dim strBuffer As String = ""
        If (gintOnLineStatus And 1) <> 0 Then
            Dim intPassword As Integer = 0
            Dim strPassword As String = ""
            Dim passwordString As String = String.Empty
            getPassword(passwordString)
            ' Only numeric input from 0 to 32767 is accepted. Any other input resets
            ' gintSenhaCalibWBT306 to 0, shows a message and queues nothing.
            If IsNumeric(passwordString) Then
                If (CDbl(passwordString) <= 32767 And CDbl(passwordString) >= 0) Then
                    intPassword = CInt(passwordString)
                    ' The password is split into a high byte and a low byte. For example, 1000
                    ' gives Chr(3) & Chr(232), because 1000 \ 256 = 3 and 1000 Mod 256 = 232.
                    strPassword = Chr(intPassword \ 256) & Chr(intPassword Mod 256)
                    gintSenhaCalibWBT306 = intPassword
                Else
                    gintSenhaCalibWBT306 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    passwordString = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWBT306 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                passwordString = String.Empty
                Exit Sub
            End If

            ' ReDim Preserve grows the array by one and keeps the queued entries, so the new
            ' command goes at the index after the current last one.
            lngTam = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTam)
            ' The frame holds the device ID byte, "@", the two password bytes and five NUL padding
            ' characters, which makes 9 characters in total.
            strBuffer = Chr(gbytID) & "@" & strPassword & vbNullChar & vbNullChar & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngTam).Buffer = strBuffer
            gAsyncCmmdSend(lngTam).TimeOut = 1000
            gAsyncCmmdSend(lngTam).CommandIndex = 504
        End If
    End Sub
    Private Sub ajustaTabsInterno()
        ' The tabs are cleared and added again in a fixed order, so repeated calls never duplicate
        ' pages. The first tab added is the one that leads.
        tabCalibracao.TabPages.Clear()

        cmdDefault.Enabled = True

        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabControle)
        tabControle.UseWaitCursor = False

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
    ''' Gives the same layout as ajustaTabsInterno but without the serial-number tab and its
    ''' guidance text.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()

        cmdDefault.Enabled = True

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabControle)
        tabControle.UseWaitCursor = False
    End Sub
    Private Sub liberarCalibração()
        ' Level 1 gets the internal layout with the serial tab, and level 0 gets the external
        ' layout. Any other level changes nothing, so the login group stays visible and the
        ' calibration panel stays hidden.
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub
    Private Sub btnLogin_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click
        ' Both fields must be non-empty. Because And does not short-circuit, both comparisons are
        ' always evaluated.
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            ' The password command is queued only when the credentials check succeeds. A failed
            ' check gives no feedback here.
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then
                'logado, enviar senha WBT306
                cmdSendPasswordCal()

            End If
        End If
    End Sub
End Class
