' Event handlers for the configuration form compare each edited control with the stored alarm or
' channel parameter and act only on a real difference. On a difference they call
' AtualizaArrayDMSemAlarme, then, if a file is open or saved, call
' frmMain.Sub_IndicarMudanca(True). Alarm parameters are picked by the selected tabConfig and
' tabAlarm items. Stored alarm values are 16-bit words in which bit 15 marks a negative number,
' shown in the control as the value minus 65536.
Option Strict Off
Option Explicit On

Imports Garravel.Mod_General.Constantes
Imports Garravel.UpDownBase
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form

    Private Sub nUpDowHisterese_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowHisterese.ValueChanged
        Dim nTab1, nTab2, nValor As Integer

        ' Both tab strips must have a selected item, because their indexes address the
        ' gStrParamAlarm entry being edited.
        nTab1 = tabConfig.SelectedItem.Index
        nTab2 = tabAlarm.SelectedItem.Index
        nValor = 0

        ' Clamping to 65535 keeps the CInt conversion and the bit 15 test within 16 bits.
        If gStrParamAlarm(nTab1, nTab2).Histerese > 65535 Then
            nValor = 65535
        Else
            nValor = CInt(gStrParamAlarm(nTab1, nTab2).Histerese)
        End If

        ' For example, a stored 65526 has bit 15 set, so the control is compared with -(65536 -
        ' 65526) = -10.
        If (nValor And 32768) Then
            ' The comparison uses the raw Histerese, not the clamped nValor, so stored values
            ' above 65535 give a result below -65536.
            If CDbl(nUpDowHisterese.Value) <> CDbl(CStr((-1 * (65536 - gStrParamAlarm(nTab1, nTab2).Histerese)))) Then
                AtualizaArrayDMSemAlarme()
                ' Or evaluates both flags, and the change indicator is raised only when a file is
                ' open or saved.
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else
            If CDbl(nUpDowHisterese.Value) <> CDbl(CStr(gStrParamAlarm(nTab1, nTab2).Histerese)) Then
                AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub


    Private Sub nUpDowTEspera_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowTEspera.ValueChanged
        Dim nTab1, nTab2 As Integer

        nTab1 = tabConfig.SelectedItem.Index
        nTab2 = tabAlarm.SelectedItem.Index

        ' Espera is tested directly, without the 65535 clamp used for Histerese and SetPoint.
        If (gStrParamAlarm(nTab1, nTab2).Espera And 32768) Then
            If CDbl(nUpDowTEspera.Value) <> CDbl(CStr(-1 * (65536 - gStrParamAlarm(nTab1, nTab2).Espera))) Then
                AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else
            If CDbl(nUpDowTEspera.Value) <> CDbl(CStr(gStrParamAlarm(nTab1, nTab2).Espera)) Then
                AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub nUpDowSetPoint_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowSetPoint.ValueChanged
        Dim nTab1, nTab2, nValor As Integer

        nTab1 = tabConfig.SelectedItem.Index
        nTab2 = tabAlarm.SelectedItem.Index

        ' While fblnVemClickEvent is True, nothing is compared or flagged.
        If fblnVemClickEvent = False Then
            nValor = 0

            If gStrParamAlarm(nTab1, nTab2).SetPoint > 65535 Then
                nValor = 65535
            Else
                nValor = CInt(gStrParamAlarm(nTab1, nTab2).SetPoint)
            End If

            ' The same signed 16-bit decoding as for Histerese applies, for example 32768 compares
            ' as -32768.
            If (nValor And 32768) Then
                If CDbl(nUpDowSetPoint.Value) <> CDbl(CStr((-1 * (65536 - gStrParamAlarm(nTab1, nTab2).SetPoint)))) Then
                    AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                If CDbl(nUpDowSetPoint.Value) <> CDbl(CStr(gStrParamAlarm(nTab1, nTab2).SetPoint)) Then
                    AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub cmdModoRele1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModoRele1.SelectedIndexChanged
        ' Bit 0 of Modo_Rele is the expected index, 0 or 1, for the first relay.
        If cmdModoRele1.SelectedIndex <> (gStrParamCanal(1).Modo_Rele And 1) Then
            AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub


    Private Sub cmdModoRele2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModoRele2.SelectedIndexChanged
        ' Bit 1 is shifted down for the second relay, for example Modo_Rele = 3 gives (3 And 2) \
        ' 2 = 1.
        If cmdModoRele2.SelectedIndex <> ((gStrParamCanal(1).Modo_Rele And 2) \ 2) Then
            AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

End Class
