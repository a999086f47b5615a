' Reports user edits of the WMP511 settings and gives access to calibration tools. Each text box
' and option button handler checks that the control has focus and that a file is open or has been
' saved. Only then does it pass True to frmMain.Sub_IndicarMudanca and call Sub_UpdTableWMP511.
' The focus test means text or checks set by code do not count as edits; only changes made through
' the focused control do. The remaining members show a fixed instruction message, open the AD
' logger as a modal dialog, and reveal the calibration group when liberarCalibração is called.
Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

#Region "Eventos Check e Text Changed"

    ''' <summary>
    ''' TextChanged fires on every keystroke and also whenever code assigns Text, so this handler
    ''' filters before reacting.
    ''' </summary>
    Private Sub txtTempReleDeslig_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtTempReleDeslig.TextChanged
        ' When code fills the box, focus is normally elsewhere, so the load does not count as a
        ' user change.
        If txtTempReleDeslig.Focused = True Then
            ' Both flags are tested, and either one is enough. If neither is set, nothing is
            ' reported, so typing into the form with no file open leaves the change indicator and
            ' the table untouched.
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                ' The change is flagged before the table is updated. Both steps happen on each
                ' keystroke, so typing "25" produces two calls.
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same focus and file-state guard as the other text boxes, applied to this value.
    ''' </summary>
    Private Sub txtZonaMorta_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtZonaMorta.TextChanged
        If txtZonaMorta.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same guard and the same two calls as the other text box handlers.
    ''' </summary>
    Private Sub txtAlarme1SP_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtAlarme1SP.TextChanged
        If txtAlarme1SP.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub
    Private Sub txtHistereseAlarme1_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtHistereseAlarme1.TextChanged
        If txtHistereseAlarme1.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Alarm 2 setpoint edits take the same path as the alarm 1 setpoint edits.
    ''' </summary>
    Private Sub txtAlarme2SP_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtAlarme2SP.TextChanged
        If txtAlarme2SP.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the option being cleared and for the one being set. Only the
    ''' option that receives focus passes the test, so one user selection normally yields one
    ''' report.
    ''' </summary>
    Private Sub optAlarme1_Off_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAlarme1_Off.CheckedChanged
        ' The focus test also keeps checks set by code during loading from being reported as
        ' edits.
        If optAlarme1_Off.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub
    Private Sub optAlarme1_Low_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAlarme1_Low.CheckedChanged
        If optAlarme1_Low.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub
    Private Sub optAlarme1_High_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAlarme1_High.CheckedChanged
        If optAlarme1_High.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The alarm 2 options follow the same guard as the alarm 1 options.
    ''' </summary>
    Private Sub optAlarme2_Low_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAlarme2_Low.CheckedChanged
        If optAlarme2_Low.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub
    Private Sub optAlarme2_High_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAlarme2_High.CheckedChanged
        If optAlarme2_High.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The local setpoint option reports only when the user selects it with focus, like the other
    ''' options.
    ''' </summary>
    Private Sub optSPLocal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSPLocal.CheckedChanged
        If optSPLocal.Focused = True Then
            If ((gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True)) Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows only fixed text and changes no form or file state.
    ''' </summary>
    Private Sub infoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles infoButton.Click
        ' The message says the serial number must be sent before calibration. It also says AD
        ' values should not be registered when they are unacceptable or when the serial number is
        ' wrong.
        MessageBox.Show("Deve-se enviar o número serial do equipamento" & vbCrLf & _
                        "antes de prosseguir para a calibração!" & vbCrLf & vbCrLf & _
                        "O Garravel registra os valores de AD de todos os equipamentos" & vbCrLf & _
                        "calibrados para podermos detectar problemas com mais facilidade" & vbCrLf & _
                        "e melhorar o nosso processo." & vbCrLf & _
                        "É muito importante que o número serial seja enviado corretamente" & vbCrLf & _
                        "para identificarmos os equipamentos irregulares." & vbCrLf & vbCrLf & _
                        "Atenção:" & vbCrLf & vbCrLf & _
                        "- Para equipamentos novos, envie o novo número serial" & vbCrLf & _
                        "  corretamente para desbloquear o menu de calibração." & vbCrLf & vbCrLf & _
                        "- Para equipamentos que já possuem um número serial válido" & vbCrLf & _
                        "  e serão calibrados novamente, mantenha o mesmo número serial" & vbCrLf & _
                        "  para desbloquear o menu de calibração." & vbCrLf & vbCrLf & _
                        "- NÃO REGISTRAR como correto quando houverem valores de AD" & vbCrLf & _
                        "  não aceitáveis." & vbCrLf & vbCrLf & _
                        "- NÃO REGISTRAR os valores de AD da calibração se o número serial" & vbCrLf & _
                        "  do equipamento estiver incorreto (pressione Cancelar ao final da" & vbCrLf & _
                        "  calibração e altere o número serial antes de salvar novamente).")
    End Sub

    ''' <summary>
    ''' ShowDialog keeps this form blocked until the AD logger form is closed.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        'Exibe o formulário que registra os ADs
        frmADLogger.ShowDialog()
    End Sub

#End Region

    ''' <summary>
    ''' Public, so code outside this form can unlock the calibration controls.
    ''' </summary>
    Public Sub liberarCalibração()
        ' Visible and Enabled are both set, because a visible but disabled group would still leave
        ' its controls unusable.
        gbCalibracao.Visible = True
        gbCalibracao.Enabled = True
    End Sub

End Class
