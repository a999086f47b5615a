' Handles user edits to the WMP511 parameter controls, plus the calibration helpers on this form.
' Every text box and option-button handler follows the same pattern. It acts only when the control
' has focus, and only when the global file status says a file is opened or saved. It then tells
' frmMain that something changed and calls Sub_UpdTableWMP511 to write the control values back
' into the table. The rest of the form shows an info message about serial numbers before
' calibration, opens the AD logger window modally, and exposes liberarCalibração so other code can
' reveal and enable the calibration group box.
Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextChanged also fires when code assigns Text, for example while a file's values are loaded
    ''' into the form. Checking Focused means only typing into the focused box counts as a change,
    ''' so filling the form does not flag it as modified.
    ''' </summary>
    Private Sub txtTempReleLig_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempReleLig.TextChanged
        If txtTempReleLig.Focused = True Then
            ' Or evaluates both flags rather than short-circuiting. If neither flag is true, an
            ' edit is neither marked as a change nor copied into the table.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                ' The main form is notified of the change before the table is refreshed from the
                ' form's controls.
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same focus and file-status gate as the other handlers, so a programmatic change to
    ''' this box is ignored.
    ''' </summary>
    Private Sub txtTempReleDeslig_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempReleDeslig.TextChanged
        If txtTempReleDeslig.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same gate: a user edit to this box marks the change and rewrites the table.
    ''' </summary>
    Private Sub txtZonaMorta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZonaMorta.TextChanged
        If txtZonaMorta.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same gate for the first alarm setpoint box.
    ''' </summary>
    Private Sub txtAlarme1SP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlarme1SP.TextChanged
        If txtAlarme1SP.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same gate for the first alarm hysteresis box.
    ''' </summary>
    Private Sub txtHistereseAlarme1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHistereseAlarme1.TextChanged
        If txtHistereseAlarme1.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same gate for the second alarm setpoint box.
    ''' </summary>
    Private Sub txtAlarme2SP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlarme2SP.TextChanged
        If txtAlarme2SP.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the button that becomes checked and on the one that becomes
    ''' unchecked. When the user clicks a button, the one losing its check normally lacks focus and
    ''' does nothing, so one click usually triggers one update.
    ''' </summary>
    Private Sub optAlarme1_Off_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAlarme1_Off.CheckedChanged
        If optAlarme1_Off.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focused-change gate for this first-alarm option.
    ''' </summary>
    Private Sub optAlarme1_Low_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAlarme1_Low.CheckedChanged
        If optAlarme1_Low.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focused-change gate for this first-alarm option.
    ''' </summary>
    Private Sub optAlarme1_High_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAlarme1_High.CheckedChanged
        If optAlarme1_High.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focused-change gate for this second-alarm option.
    ''' </summary>
    Private Sub optAlarme2_Low_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAlarme2_Low.CheckedChanged
        If optAlarme2_Low.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focused-change gate for this second-alarm option.
    ''' </summary>
    Private Sub optAlarme2_High_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAlarme2_High.CheckedChanged
        If optAlarme2_High.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to this button's own CheckedChanged event. Any paired button's changes reach the
    ''' table only through its own handler.
    ''' </summary>
    Private Sub optSPLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSPLocal.CheckedChanged
        If optSPLocal.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chr(13) &amp; Chr(10) is a CR LF line break, and doubled pairs leave blank lines. The
    ''' message says the serial number must be sent before calibration, and AD values must not be
    ''' registered as correct when they are unacceptable or the serial number is wrong. It is a
    ''' plain OK box and its result is not checked.
    ''' </summary>
    Private Sub infoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles infoButton.Click
        MessageBox.Show("Deve-se enviar o número serial do equipamento" & Chr(13) & Chr(10) & _
                        "antes de prosseguir para a calibração!" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "O Garravel registra os valores de AD de todos os equipamentos" & Chr(13) & Chr(10) & _
                        "calibrados para podermos detectar problemas com mais facilidade" & Chr(13) & Chr(10) & _
                        "e melhorar o nosso processo." & Chr(13) & Chr(10) & _
                        "É muito importante que o número serial seja enviado corretamente" & Chr(13) & Chr(10) & _
                        "para identificarmos os equipamentos irregulares." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "Atenção:" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "- Para equipamentos novos, envie o novo número serial" & Chr(13) & Chr(10) & _
                        "  corretamente para desbloquear o menu de calibração." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "- Para equipamentos que já possuem um número serial válido" & Chr(13) & Chr(10) & _
                        "  e serão calibrados novamente, mantenha o mesmo número serial" & Chr(13) & Chr(10) & _
                        "  para desbloquear o menu de calibração." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "- NÃO REGISTRAR como correto quando houverem valores de AD" & Chr(13) & Chr(10) & _
                        "  não aceitáveis." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "- NÃO REGISTRAR os valores de AD da calibração se o número serial" & Chr(13) & Chr(10) & _
                        "  do equipamento estiver incorreto (pressione Cancelar ao final da" & Chr(13) & Chr(10) & _
                        "  calibração e altere o número serial antes de salvar novamente).")
    End Sub

    Private Sub btnADLogger_Click(sender As Object, e As EventArgs) Handles btnADLogger.Click
        ' ShowDialog blocks this form until the logger window closes, using the project's default
        ' instance of frmADLogger.
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Public so code outside this form can unlock calibration.
    ''' </summary>
    Public Sub liberarCalibração()
        ' Setting both Visible and Enabled lets the group appear and accept input. Nothing here
        ' hides or disables it again.
        gbCalibracao.Visible = True
        gbCalibracao.Enabled = True
    End Sub
End Class
