' Detects edits made on the alarm and relay configuration screen and records them as pending
' changes. Each handler compares the control's new value with the stored parameter it shows, using
' gStrParamAlarm or gStrParamCanal. When the two differ, it calls AtualizaArrayDMSemAlarme and
' then, if a file has been opened or saved, calls frmMain.Sub_IndicarMudanca(True) to mark the
' change. If the value matches, nothing happens.
Imports Garravel.DeviceConst
Imports Garravel.frmMain
Partial Friend Class frmConfigWUI211
	Inherits System.Windows.Forms.Form

#Region "Código gerado pelo Windows Form Designer"

#End Region

#Region "Variaveis"

#End Region

#Region "Eventos"

    Private Sub nUpDowTEspera_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowTEspera.ValueChanged
        Dim i, j As Integer

        ' The selected config tab and alarm tab give the row and column into gStrParamAlarm, so
        ' the comparison is always against the alarm currently shown.
        i = tabConfig.SelectedItem.Index
        j = tabAlarm.SelectedItem.Index

        ' Espera is stored as an unsigned 16-bit word, and bit 15 set means a negative
        ' two's-complement value: 65534 gives -(65536 - 65534) = -2, which is what the control
        ' must equal.
        If gStrParamAlarm(i, j).Espera And &H8000 Then
            'Valor Negativo
            If Not (nUpDowTEspera.Value = CStr(-1 * (65536 - gStrParamAlarm(i, j).Espera))) Then
                'Foram feitas modificações
                AtualizaArrayDMSemAlarme()
                ' The change mark is raised only when a file has been opened or saved, not for an
                ' unsaved new configuration.
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else

            'Valor Positivo
            If Not (nUpDowTEspera.Value = CStr(gStrParamAlarm(i, j).Espera)) Then
                'Foram feitas modificações
                AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub nUpDowSetPoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowSetPoint.ValueChanged
        Dim i, j As Integer

        i = tabConfig.SelectedItem.Index
        j = tabAlarm.SelectedItem.Index

        ' While fblnVemClickEvent is set, this handler does nothing, so no change is recorded.
        If Not fblnVemClickEvent Then
            Dim SP As Integer

            ' The clamp to 65535 feeds only the sign test below; the comparisons still use the
            ' stored SetPoint itself.
            If gStrParamAlarm(i, j).SetPoint > 65535 Then
                SP = 65535
            Else
                SP = gStrParamAlarm(i, j).SetPoint
            End If
            If SP And &H8000 Then
                'Valor Negativo
                If Not (nUpDowSetPoint.Value = CStr(-1 * (65536 - gStrParamAlarm(i, j).SetPoint))) Then
                    'Foram feitas modificações
                    AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                'Valor Positivo
                If Not (nUpDowSetPoint.Value = CStr(gStrParamAlarm(i, j).SetPoint)) Then
                    'Foram feitas modificações
                    AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub cmdModoRele1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModoRele1.SelectedIndexChanged
        ' Relay 1's mode is bit 0 of channel 1's Modo_Rele, and combo index 0 or 1 maps straight
        ' to that bit.
        If Not cmdModoRele1.SelectedIndex = (gStrParamCanal(1).Modo_Rele And &H1) Then
            'Foram feitas modificações
            AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    Private Sub cmdModoRele2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModoRele2.SelectedIndexChanged
        ' Relay 2's mode is bit 1 shifted down, so Modo_Rele = 2 gives index 0 for relay 1 and
        ' index 1 for relay 2.
        If Not cmdModoRele2.SelectedIndex = ((gStrParamCanal(1).Modo_Rele And &H2) >> 1) Then
            'Foram feitas modificações
            AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub


#End Region
End Class
