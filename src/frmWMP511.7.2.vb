' Handles the WMP511 configuration form's controls. Buttons, option buttons and up-down boxes
' queue six-character device command frames, numeric text boxes filter keystrokes, and user edits
' mark the open configuration as changed. Each command handler does nothing unless bit 0 of
' gintOnLineStatus is set. It grows the shared gAsyncCmmdSend array by one entry, fills that
' entry's Buffer, TimeOut and CommandIndex, and then calls Sub_UpdTableWMP511. Frames start with
' gbytID and a command byte. Frames built with Chr(6) then carry a two-byte address and a two-byte
' value, high byte first; the address comes from the WMP511_Config table through FunIntGetOffset
' or is fixed in code.
Option Strict Off
Option Explicit On

Imports DAO
Imports System.Windows.Forms
Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues a fixed frame tagged with CommandIndex 13. The two handlers below send exactly the
    ''' same six characters and differ only in CommandIndex (14 and 15), so CommandIndex is the only
    ''' field that tells these queue entries apart.
    ''' </summary>
    Private Sub cmdSendSpanAD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSendSpanAD.Click
        Dim lngIndex As Long
        Dim strWrite As String
        'verificar se pode enviar comando
        If (gintOnLineStatus And 1) Then
            ' UBound plus one is the first free slot, and ReDim Preserve grows the array to that
            ' bound while keeping the entries already queued. With entries 0 to 2 present, the new
            ' command lands at index 3.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' Every character comes from Chr, so the frame is always six characters long: the
            ' device id, the command byte, then four fixed characters.
            strWrite = (Chr(gbytID) & CStr(Chr(6)) & Chr(0) & Chr(0) & Chr(0) & Chr(1))
            gAsyncCmmdSend(lngIndex).Buffer = strWrite
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 13

            ' The timers are swapped only when gblnReadWMP511 is set; otherwise both are left as
            ' they were.
            If gblnReadWMP511 Then
                'Stop form close on timer
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If
            ' This call sits inside the online branch, so an offline click neither queues a
            ' command nor refreshes the table.
            Call Sub_UpdTableWMP511()
        End If
    End Sub

    ''' <summary>
    ''' Same fixed frame and the same step order as cmdSendSpanAD_Click, tagged with CommandIndex
    ''' 14.
    ''' </summary>
    Private Sub cmdSendZeroAD1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSendZeroAD1.Click
        Dim lngIndex As Long
        Dim strWrite As String
        'verificar se pode enviar comando
        If (gintOnLineStatus And 1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            strWrite = (Chr(gbytID) & CStr(Chr(6)) & Chr(0) & Chr(0) & Chr(0) & Chr(1))
            gAsyncCmmdSend(lngIndex).Buffer = strWrite
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 14
            If gblnReadWMP511 Then
                'Stop form close on timer
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Call Sub_UpdTableWMP511()
        End If
    End Sub

    ''' <summary>
    ''' Same fixed frame again, tagged with CommandIndex 15.
    ''' </summary>
    Private Sub cmdSendSpanAD1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSendSpanAD1.Click
        Dim lngIndex As Long
        Dim strWrite As String
        'verificar se pode enviar comando
        If (gintOnLineStatus And 1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            strWrite = (Chr(gbytID) & CStr(Chr(6)) & Chr(0) & Chr(0) & Chr(0) & Chr(1))
            gAsyncCmmdSend(lngIndex).Buffer = strWrite
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 15
            If gblnReadWMP511 Then
                'Stop form close on timer
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Call Sub_UpdTableWMP511()
        End If
    End Sub

    ''' <summary>
    ''' Accepts only Backspace and the digits 0 to 9. Any other key, including minus, point or
    ''' comma, is replaced by Chr(0) so the text box doesn't insert it, and Beep signals the
    ''' rejection. The same filter is repeated for each numeric text box below, so all of them
    ''' accept only unsigned whole numbers typed from the keyboard.
    ''' </summary>
    Private Sub txtFiltroPV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltroPV.KeyPress
        Select Case Asc(e.KeyChar)
            ' The empty Case lets Backspace through unchanged; Keys.Back is 8, which matches Asc
            ' of the backspace character.
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub


    ''' <summary>
    ''' Marks the configuration as changed and refreshes the table only when this box has focus and
    ''' a file is open or has been saved. Text assigned by code while another control has focus, and
    ''' edits made with no file, skip both calls. The other TextChanged and CheckedChanged handlers
    ''' reuse this guard.
    ''' </summary>
    Private Sub txtFiltroPV_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltroPV.TextChanged
        ' Or on the two file flags means either one is enough. AndAlso skips reading
        ' gobjFileStatus when the box isn't focused.
        If txtFiltroPV.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub

    ''' <summary>
    ''' Same digit-only filter as txtFiltroPV_KeyPress.
    ''' </summary>
    Private Sub txtFrequenciaPV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrequenciaPV.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtRotMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMin.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtRotMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMax.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub


    ''' <summary>
    ''' Same digit-only filter; these boxes can't take a minus sign, so their values stay
    ''' non-negative.
    ''' </summary>
    Private Sub txtZero_retrans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_retrans.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtSpan_retrans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_retrans.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtRotMinAtuadorFechaSP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMinAtuadorFechaSP.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtRotMaxAtuadorAbertoSP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMaxAtuadorAbertoSP.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtTempExcursaoValSP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempExcursaoValSP.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtTempReleLig_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempReleLig.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtTempReleDeslig_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempReleDeslig.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtZonaMorta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZonaMorta.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtRotProt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotProt.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub



    ''' <summary>
    ''' Same focus and file guard as txtFiltroPV_TextChanged, applied to txtRotProt.
    ''' </summary>
    Private Sub txtRotProt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRotProt.TextChanged
        If txtRotProt.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub

    ''' <summary>
    ''' Same focus and file guard, applied to txtRotFechaAtuador.
    ''' </summary>
    Private Sub txtRotFechaAtuador_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRotFechaAtuador.TextChanged
        If txtRotFechaAtuador.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub

    Private Sub txtRotFechaAtuador_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotFechaAtuador.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub

    Private Sub txtAlarme1SP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlarme1SP.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub


    Private Sub txtHistereseAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHistereseAlarme1.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub


    Private Sub txtAlarme2SP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlarme2SP.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select
    End Sub

    Private Sub txtAterarParaSPLocal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAterarParaSPLocal.KeyUp
    End Sub

    ''' <summary>
    ''' Digit-only filter on the set-point box. optSPLocal_Click and optSPRemoto_Click switch this
    ''' box between editable and read-only.
    ''' </summary>
    Private Sub txtAterarParaSPLocal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAterarParaSPLocal.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select

    End Sub


    ''' <summary>
    ''' The AD zero and span boxes and the pwm boxes below use the same filter.
    ''' </summary>
    Private Sub txtZero_do_AD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_do_AD.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select
    End Sub

    Private Sub txtSpan_do_AD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_do_AD.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select
    End Sub

    Private Sub txtZero_do_AD1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_do_AD1.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select
    End Sub

    Private Sub txtSpan_do_AD1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_do_AD1.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select
    End Sub


    Private Sub txtZero_pwm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_pwm.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select
    End Sub

    Private Sub txtSpan_pwm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_pwm.KeyPress
        Select Case Asc(e.KeyChar)
            Case Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")
            Case Else
                e.KeyChar = Chr(0)
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Queues the fixed frame with CommandIndex 6, then makes txtAterarParaSPLocal editable and
    ''' enables cmdAlterarSp. Unlike the button handlers it leaves the timers alone. When offline it
    ''' changes neither the queue nor these controls.
    ''' </summary>
    Private Sub optSPLocal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSPLocal.Click
        Dim lngIndex As Long
        Dim strWrite As String
        If (gintOnLineStatus And 1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            strWrite = (Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1))
            gAsyncCmmdSend(lngIndex).Buffer = strWrite
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 6
            ' Here the table update runs before the controls are changed; optSPRemoto_Click
            ' updates the table after changing them.
            Call Sub_UpdTableWMP511()
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Mirror of optSPLocal_Click with the same frame and the same CommandIndex 6, so the queued
    ''' entry alone doesn't show which option was chosen. This handler locks the set-point box,
    ''' disables cmdAlterarSp and checks optRemotoSP.
    ''' </summary>
    Private Sub optSPRemoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSPRemoto.Click
        Dim lngIndex As Long
        Dim strWrite As String
        If (gintOnLineStatus And 1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            strWrite = (Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1))
            gAsyncCmmdSend(lngIndex).Buffer = strWrite
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 6
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False
            optRemotoSP.Checked = True

            Call Sub_UpdTableWMP511()

        End If
    End Sub

    ''' <summary>
    ''' Records the PV input choice as an edit, under the same focus and file guard. CheckedChanged
    ''' fires both for the option turning on and for the one turning off; the Focused test lets only
    ''' the clicked, focused option through.
    ''' </summary>
    Private Sub optInputPVFreq_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optInputPVFreq.CheckedChanged
        If optInputPVFreq.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub


    ''' <summary>
    ''' Same guard for the other PV input option, so a click is counted once rather than once per
    ''' option.
    ''' </summary>
    Private Sub optInputPVAna_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optInputPVAna.CheckedChanged
        If optInputPVAna.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub

    Private Sub frmWMP511_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    ''' <summary>
    ''' Separately from the queuing done in optSPRemoto_Click, a focused click on the remote option
    ''' also marks the file as changed when a file is open or saved.
    ''' </summary>
    Private Sub optSPRemoto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSPRemoto.CheckedChanged
        If optSPRemoto.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub


    ''' <summary>
    ''' Looks up the offset stored for mnemonic Zero_pwm and queues a frame carrying that offset and
    ''' the new up-down value, with CommandIndex 40. An offset of 0 is treated as not found: a
    ''' localized warning is shown and nothing is queued. This handler runs on every change of
    ''' Value, whether typed, spun or set in code.
    ''' </summary>
    Private Sub nUDZerosAna_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDZerosAna.ValueChanged
        Dim lngIndex As Long
        Dim strWrite As String
        Dim intOffset As Integer
        If (gintOnLineStatus And 1) Then
            intOffset = FunIntGetOffset("Zero_pwm")
            If intOffset = 0 Then
                ' The message is picked from GetStrings at index 348 plus gintLanguage, so the
                ' same warning appears in the current language.
                MsgBox(GetStrings(348 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' The offset and the value are split into high and low bytes with integer division and
            ' Mod. For example, offset 300 gives Chr(1) & Chr(44), and value 1000 gives Chr(3) &
            ' Chr(232).
            strWrite = (Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) _
                             & Chr(nUDZerosAna.Value \ 256) _
                             & Chr(nUDZerosAna.Value Mod 256))
            gAsyncCmmdSend(lngIndex).Buffer = strWrite
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 40

            If gblnReadWMP511 Then
                'Stop form close on timer
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Call Sub_UpdTableWMP511()
        End If
    End Sub


    ''' <summary>
    ''' Returns the Offset column of the first WMP511_Config row whose Mnemonico equals the
    ''' argument. It returns 0 when that column is Null or when no row matches; with no match the
    ''' function value is never assigned and keeps its default of 0. Callers read 0 as not found, so
    ''' a stored offset of 0 can't be told apart from a missing row. The mnemonic is passed as a
    ''' query parameter rather than joined into the SQL text.
    ''' </summary>
    Private Function FunIntGetOffset(ByVal pstrMnemonico As String) As Integer
        Dim strSQL As String
        Dim objQdTemp As QueryDef
        Dim objRsTemp As Recordset
        strSQL = ""
        strSQL = "PARAMETERS pMnemonico Text; SELECT * FROM WMP511_Config WHERE Mnemonico = pMnemonico;"
        ' Because the name is empty, DAO creates a temporary QueryDef that isn't stored in
        ' gdbTrab.
        objQdTemp = gdbTrab.CreateQueryDef("", strSQL)
        objQdTemp.Parameters("pMnemonico").Value = pstrMnemonico
        objRsTemp = objQdTemp.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset)
        'check records
        If Not objRsTemp.EOF Then
            If Not IsDBNull(objRsTemp.Fields("Offset").Value) Then
                FunIntGetOffset = CInt(objRsTemp.Fields("Offset").Value)
            Else
                FunIntGetOffset = 0
            End If
        End If
        ' The recordset is closed before the QueryDef that opened it.
        objRsTemp.Close()
        objQdTemp.Close()
    End Function

    ''' <summary>
    ''' Same flow as nUDZerosAna_ValueChanged, using mnemonic Span_pwm and CommandIndex 41.
    ''' </summary>
    Private Sub nUDSpansAna_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDSpansAna.ValueChanged
        Dim lngIndex As Long
        Dim strWrite As String
        Dim intOffset As Integer
        If (gintOnLineStatus And 1) Then
            intOffset = FunIntGetOffset("Span_pwm")
            If intOffset = 0 Then
                MsgBox(GetStrings(348 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            strWrite = (Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) _
                           & Chr(nUDSpansAna.Value \ 256) _
                           & Chr(nUDSpansAna.Value Mod 256))
            gAsyncCmmdSend(lngIndex).Buffer = strWrite
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 41
            If gblnReadWMP511 Then
                'Stop form close on timer
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Call Sub_UpdTableWMP511()
        End If
    End Sub

    ''' <summary>
    ''' Queues a Chr(3) frame with CommandIndex 42. Its two address characters are fixed in code as
    ''' "V" and Chr(206) instead of coming from WMP511_Config, and they are followed by Chr(0) &amp;
    ''' Chr(1). The frame carries no value from the form.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        Dim lngIndex As Long
        Dim strWrite As String
        If (gintOnLineStatus And 1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            'offset serial
            strWrite = (Chr(gbytID) & CStr(Chr(3)) & "V" & CStr(Chr(206)) & Chr(0) & Chr(1))

            gAsyncCmmdSend(lngIndex).Buffer = strWrite
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 42
            If gblnReadWMP511 Then
                'Stop form close on timer
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Call Sub_UpdTableWMP511()
        End If


    End Sub

    ''' <summary>
    ''' Sends nUDSerial's value to the same fixed address used by cmdLerSerial_Click, but with
    ''' Chr(6) and CommandIndex 43. No table lookup is done, so this path never shows the not-found
    ''' warning.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngIndex As Long
        Dim strWrite As String
        If (gintOnLineStatus And 1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' The value is split high byte first; for example, 1234 gives Chr(4) & Chr(210).
            strWrite = (Chr(gbytID) & Chr(6) _
                           & "V" & CStr(Chr(206)) _
                           & Chr(nUDSerial.Value \ 256) _
                           & Chr(nUDSerial.Value Mod 256))
            gAsyncCmmdSend(lngIndex).Buffer = strWrite
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 43
            If gblnReadWMP511 Then
                'Stop form close on timer
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Call Sub_UpdTableWMP511()
        End If
    End Sub


    ''' <summary>
    ''' Same focus and file guard, applied to the frequency box.
    ''' </summary>
    Private Sub txtFrequenciaPV_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrequenciaPV.TextChanged
        If txtFrequenciaPV.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub

    ''' <summary>
    ''' Same guard for txtRotMin. The txtRotMax handler below repeats it.
    ''' </summary>
    Private Sub txtRotMin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRotMin.TextChanged
        If txtRotMin.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub


    Private Sub txtRotMax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRotMax.TextChanged
        If txtRotMax.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub

    ''' <summary>
    ''' Same guard for the retransmission zero box. The span box below repeats it.
    ''' </summary>
    Private Sub txtZero_retrans_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZero_retrans.TextChanged
        If txtZero_retrans.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub

    Private Sub txtSpan_retrans_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpan_retrans.TextChanged
        If txtSpan_retrans.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub


    ''' <summary>
    ''' Same guard for the two actuator boxes; the next handler covers the second one.
    ''' </summary>
    Private Sub txtRotMinAtuadorFechaSP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRotMinAtuadorFechaSP.TextChanged
        If txtRotMinAtuadorFechaSP.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub


    Private Sub txtRotMaxAtuadorAbertoSP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRotMaxAtuadorAbertoSP.TextChanged
        If txtRotMaxAtuadorAbertoSP.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub


    ''' <summary>
    ''' Same guard for txtTempExcursaoValSP.
    ''' </summary>
    Private Sub txtTempExcursaoValSP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempExcursaoValSP.TextChanged
        If txtTempExcursaoValSP.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub

    ''' <summary>
    ''' Same guard for txtTempReleLig.
    ''' </summary>
    Private Sub txtTempReleLig_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempReleLig.TextChanged
        If txtTempReleLig.Focused AndAlso (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

    End Sub

End Class
