' Handles the WMP511 configuration form's controls through three kinds of handlers: keystroke
' filters that admit only digits, change tracking for the configuration file, and buttons or value
' changes that queue device commands. Each command handler acts only while the CommOpen bit is set
' in gintOnLineStatus. It grows the shared gAsyncCmmdSend array by one entry and fills that entry
' with a six-character Buffer, a TimeOut of 1000 and an EnumAsyncCmmd index. A Buffer starts with
' gbytID and a function byte, followed by two offset characters and two value characters; where
' these come from numbers, each pair is split high byte first with \ 256 and Mod 256. Most command
' handlers then stop tmrComm and start frmMain.tmrOnLineComm when gblnReadWMP511 is set, and every
' queued command is followed by a call to Sub_UpdTableWMP511. Text and option changes made while
' the control has focus, with a file opened or saved, call frmMain.Sub_IndicarMudanca(True) before
' that same table update.
Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues a frame made of gbytID, function byte &amp;H6 and the constants 0, 0, 0, 1.
    ''' cmdSendZeroAD1_Click and cmdSendSpanAD1_Click build the very same Buffer, so the three
    ''' queued entries differ only in CommandIndex.
    ''' </summary>
    Private Sub cmdSendSpanAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendSpanAD.Click
        Dim lngUboundAsynccMD As Long
        Dim strCmmd As String

        lngUboundAsynccMD = 0
        strCmmd = ""

        ' And tests one bit of the status word, and any nonzero result counts as True, so other
        ' flags set alongside CommOpen make no difference. With the bit clear the click does
        ' nothing, not even the table update.
        If gintOnLineStatus And EnumOnLineStatus.CommOpen Then

            'Other Asyncmand should wait the response
            lngUboundAsynccMD = UBound(gAsyncCmmdSend) + 1

            ' UBound needs gAsyncCmmdSend to be dimensioned already. ReDim Preserve keeps the
            ' pending entries and adds one slot at the new upper bound; for example, an upper
            ' bound of 2 grows to 3 and the new entry is written at index 3.
            ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD)

            strCmmd = Chr(gbytID) + Chr(&H6) + Chr(0) + Chr(0) + Chr(0) + Chr(&H1)

            ' Define the type of asyunchronous comm
            gAsyncCmmdSend(lngUboundAsynccMD).Buffer = strCmmd
            gAsyncCmmdSend(lngUboundAsynccMD).TimeOut = 1000
            ' CommandIndex is the field that tells this entry apart, since its Buffer matches the
            ' two AD1 buttons byte for byte.
            gAsyncCmmdSend(lngUboundAsynccMD).CommandIndex = EnumAsyncCmmd.SendSpanAD
            ' The timer hand-off happens only when gblnReadWMP511 is True; otherwise both timers
            ' keep their state and only the entry is added.
            If gblnReadWMP511 = True Then
                '  Set the acquisition turn from online polling to asyncchronous command
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If
            ' Runs only on the CommOpen path, after every field of the new entry has been filled.
            Sub_UpdTableWMP511()
        End If

    End Sub


    ''' <summary>
    ''' Same steps as cmdSendSpanAD_Click, with the entry tagged SendZeroAD1.
    ''' </summary>
    Private Sub cmdSendZeroAD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendZeroAD1.Click
        Dim lngUboundAsynccMD As Long
        Dim strCmmd As String

        lngUboundAsynccMD = 0
        strCmmd = ""

        If gintOnLineStatus And EnumOnLineStatus.CommOpen Then

            'Other Asyncmand should wait the response
            lngUboundAsynccMD = UBound(gAsyncCmmdSend) + 1

            ' Growing the array by one with Preserve appends after any entries still pending.
            ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD)

            strCmmd = Chr(gbytID) + Chr(&H6) + Chr(0) + Chr(0) + Chr(0) + Chr(&H1)

            ' Define the type of asyunchronous comm
            gAsyncCmmdSend(lngUboundAsynccMD).Buffer = strCmmd
            gAsyncCmmdSend(lngUboundAsynccMD).TimeOut = 1000
            ' This value is the only one that changes from the other two calibration buttons.
            gAsyncCmmdSend(lngUboundAsynccMD).CommandIndex = EnumAsyncCmmd.SendZeroAD1
            If gblnReadWMP511 = True Then
                '  Set the acquisition turn from online polling to asyncchronous command
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            ' Called whether or not gblnReadWMP511 is set, as long as the link is open.
            Sub_UpdTableWMP511()
        End If

    End Sub


    ''' <summary>
    ''' Same steps again, tagged SendSpanAD1; any change to the frame layout has to be repeated in
    ''' all three calibration buttons.
    ''' </summary>
    Private Sub cmdSendSpanAD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendSpanAD1.Click
        Dim lngUboundAsynccMD As Long
        Dim strCmmd As String

        lngUboundAsynccMD = 0
        strCmmd = ""

        If gintOnLineStatus And EnumOnLineStatus.CommOpen Then

            'Other Asyncmand should wait the response
            lngUboundAsynccMD = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD)

            strCmmd = Chr(gbytID) + Chr(&H6) + Chr(0) + Chr(0) + Chr(0) + Chr(&H1)

            ' Define the type of asyunchronous comm
            gAsyncCmmdSend(lngUboundAsynccMD).Buffer = strCmmd
            gAsyncCmmdSend(lngUboundAsynccMD).TimeOut = 1000
            gAsyncCmmdSend(lngUboundAsynccMD).CommandIndex = EnumAsyncCmmd.SendSpanAD1
            If gblnReadWMP511 = True Then
                '  Set the acquisition turn from online polling to asyncchronous command
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Sub_UpdTableWMP511()
        End If

    End Sub


    ''' <summary>
    ''' Lets only digits and backspace into txtFiltroPV. KeyPress is not raised for keys such as
    ''' Delete or the arrows, so those still edit the text. Every other character, including a minus
    ''' sign, a decimal point and Enter, is replaced and causes a beep.
    ''' </summary>
    Private Sub txtFiltroPV_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltroPV.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            ' 48 is the code of '0', &H39 (57) is the code of '9', and 8 is backspace. A matching
            ' key runs no statement and reaches the box unchanged; for example, '7' is 55 and
            ' passes, while '.' is 46 and falls to Case Else.
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                ' Changing KeyChar inside KeyPress alters the character the TextBox receives, and
                ' that keeps the rejected key out of the text.
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Marks the configuration as modified only for edits made by the user. The Focused test skips
    ''' text set from code while another control has focus, and the file test skips the change
    ''' unless FileOpened or FileSaved is set.
    ''' </summary>
    Private Sub txtFiltroPV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFiltroPV.TextChanged
        If txtFiltroPV.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                ' TextChanged is raised on every text change, so each typed digit calls
                ' Sub_IndicarMudanca and then Sub_UpdTableWMP511.
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same digit-and-backspace filter as txtFiltroPV_KeyPress.
    ''' </summary>
    Private Sub txtFrequenciaPV_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrequenciaPV.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Digit-only filter for txtRotMin, so a value typed here can carry no sign and no decimal
    ''' point.
    ''' </summary>
    Private Sub txtRotMin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMin.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Digit-only filter for txtRotMax, identical to the one for txtRotMin.
    ''' </summary>
    Private Sub txtRotMax_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMax.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Digits and backspace only, for txtZero_retrans.
    ''' </summary>
    Private Sub txtZero_retrans_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_retrans.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtSpan_retrans.
    ''' </summary>
    Private Sub txtSpan_retrans_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_retrans.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Digits and backspace only, for txtRotMinAtuadorFechaSP.
    ''' </summary>
    Private Sub txtRotMinAtuadorFechaSP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMinAtuadorFechaSP.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtRotMaxAtuadorAbertoSP.
    ''' </summary>
    Private Sub txtRotMaxAtuadorAbertoSP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMaxAtuadorAbertoSP.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtTempExcursaoValSP.
    ''' </summary>
    Private Sub txtTempExcursaoValSP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempExcursaoValSP.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Digits and backspace only, for txtTempReleLig.
    ''' </summary>
    Private Sub txtTempReleLig_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempReleLig.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtTempReleDeslig.
    ''' </summary>
    Private Sub txtTempReleDeslig_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempReleDeslig.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Digits and backspace only, for txtZonaMorta.
    ''' </summary>
    Private Sub txtZonaMorta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZonaMorta.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Digits and backspace only, for txtRotProt.
    ''' </summary>
    Private Sub txtRotProt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotProt.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Same focus and file checks as txtFiltroPV_TextChanged, applied to txtRotProt.
    ''' </summary>
    Private Sub txtRotProt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRotProt.TextChanged
        If txtRotProt.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()

            End If
        End If
    End Sub


    ''' <summary>
    ''' Same focus and file checks, applied to txtRotFechaAtuador.
    ''' </summary>
    Private Sub txtRotFechaAtuador_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRotFechaAtuador.TextChanged
        If txtRotFechaAtuador.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtRotFechaAtuador.
    ''' </summary>
    Private Sub txtRotFechaAtuador_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotFechaAtuador.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtAlarme1SP.
    ''' </summary>
    Private Sub txtAlarme1SP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlarme1SP.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Digits and backspace only, for txtHistereseAlarme1.
    ''' </summary>
    Private Sub txtHistereseAlarme1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHistereseAlarme1.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    ''' <summary>
    ''' Digits and backspace only, for txtAlarme2SP.
    ''' </summary>
    Private Sub txtAlarme2SP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlarme2SP.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub


    Private Sub txtAterarParaSPLocal_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAterarParaSPLocal.KeyUp
    End Sub


    ''' <summary>
    ''' Digits and backspace only. optSPLocal_Click and optSPRemoto_Click switch this box between
    ''' editable and ReadOnly.
    ''' </summary>
    Private Sub txtAterarParaSPLocal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAterarParaSPLocal.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtZero_do_AD.
    ''' </summary>
    Private Sub txtZero_do_AD_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_do_AD.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtSpan_do_AD.
    ''' </summary>
    Private Sub txtSpan_do_AD_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_do_AD.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtZero_do_AD1.
    ''' </summary>
    Private Sub txtZero_do_AD1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_do_AD1.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtSpan_do_AD1.
    ''' </summary>
    Private Sub txtSpan_do_AD1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_do_AD1.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtZero_pwm.
    ''' </summary>
    Private Sub txtZero_pwm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_pwm.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Digits and backspace only, for txtSpan_pwm.
    ''' </summary>
    Private Sub txtSpan_pwm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_pwm.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 48 To &H39, 8  'cojunto de numeros de 0 - 9
            Case Else
                e.KeyChar = ""
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' Queues an entry tagged SPLocalWMP511 but does not switch the timers, unlike the calibration
    ''' buttons. After the table update it makes txtAterarParaSPLocal editable and enables
    ''' cmdAlterarSp.
    ''' </summary>
    Private Sub optSPLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSPLocal.Click
        Dim lngUboundAsynccMD As Long
        Dim strCmmd As String

        lngUboundAsynccMD = 0
        strCmmd = ""

        If gintOnLineStatus And EnumOnLineStatus.CommOpen Then

            'Other Asyncmand should wait the response
            lngUboundAsynccMD = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD)

            ' The frame is the same ID, &H6, 0, 0, 0, 1 sequence that the calibration buttons use.
            strCmmd = Chr(gbytID) + Chr(&H6) + Chr(0) + Chr(0) + Chr(0) + Chr(&H1)

            ' Define the type of asyunchronous comm
            gAsyncCmmdSend(lngUboundAsynccMD).Buffer = strCmmd
            gAsyncCmmdSend(lngUboundAsynccMD).TimeOut = 1000
            gAsyncCmmdSend(lngUboundAsynccMD).CommandIndex = EnumAsyncCmmd.SPLocalWMP511

            ':::Atualizar a tabela de configuracao do WMP511
            Sub_UpdTableWMP511()

            ' These two lines sit inside the CommOpen test, so with the link closed the click
            ' changes neither the box nor the button.
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the queue entry exactly like optSPLocal_Click and likewise leaves the timers alone.
    ''' What differs is the controls: it locks them instead of unlocking them and also checks
    ''' optRemotoSP.
    ''' </summary>
    Private Sub optSPRemoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSPRemoto.Click
        Dim lngUboundAsynccMD As Long
        Dim strCmmd As String

        lngUboundAsynccMD = 0
        strCmmd = ""

        If gintOnLineStatus And EnumOnLineStatus.CommOpen Then

            'Other Asyncmand should wait the response
            lngUboundAsynccMD = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD)

            strCmmd = Chr(gbytID) + Chr(&H6) + Chr(0) + Chr(0) + Chr(0) + Chr(&H1)

            ' Define the type of asyunchronous comm
            gAsyncCmmdSend(lngUboundAsynccMD).Buffer = strCmmd
            gAsyncCmmdSend(lngUboundAsynccMD).TimeOut = 1000
            gAsyncCmmdSend(lngUboundAsynccMD).CommandIndex = EnumAsyncCmmd.SPLocalWMP511

            ' Locks the local setpoint entry, reversing what optSPLocal_Click unlocks.
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False
            ' optRemotoSP is a different control from optSPRemoto, and it is checked from code
            ' before Sub_UpdTableWMP511 runs.
            optRemotoSP.Checked = True

            ':::Atualizar a tabela de configuracao do WMP511
            Sub_UpdTableWMP511()
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged is raised on both the option that gains the check and the one that loses it.
    ''' The Focused test limits the reaction to the control that has focus.
    ''' </summary>
    Private Sub optInputPVFreq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInputPVFreq.CheckedChanged
        If optInputPVFreq.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same handling as optInputPVFreq_CheckedChanged, for the other input option.
    ''' </summary>
    Private Sub optInputPVAna_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInputPVAna.CheckedChanged

        If optInputPVAna.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()

            End If
        End If
    End Sub

    Private Sub frmWMP511_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub


    ''' <summary>
    ''' optSPRemoto also has a Click handler, so one user click can both mark the file changed here
    ''' and queue the device command there.
    ''' </summary>
    Private Sub optSPRemoto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSPRemoto.CheckedChanged
        If optSPRemoto.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the control's value to the offset stored for mnemonic Zero_pwm. No focus test guards
    ''' this handler, so any change of Value while CommOpen is set, whether from code or from the
    ''' user, queues a write.
    ''' </summary>
    Private Sub nUDZerosAna_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDZerosAna.ValueChanged
        Dim lngUboundAsynccMD As Long
        Dim strCmmd As String
        Dim intOffset As Integer
        lngUboundAsynccMD = 0
        strCmmd = ""

        If gintOnLineStatus And EnumOnLineStatus.CommOpen Then

            'Other Asyncmand should wait the response
            lngUboundAsynccMD = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD)

            ' The lookup runs after the array has grown, so the failure path below has to shrink
            ' it back.
            intOffset = Me.FunIntGetOffset("Zero_pwm")

            If intOffset = 0 Then
                ' Shrinks to the previous upper bound, for example from 4 back to 3, so no
                ' half-filled entry is left. The early exit also skips the timer switch and the
                ' table update.
                ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD - 1)
                ' The string index is 348 plus gintLanguage, so the warning text follows the
                ' selected language.
                MsgBox(GetStrings(348 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Offset and value are each sent high byte first. Offset 300 gives Chr(1) and Chr(44),
            ' since 300 \ 256 = 1 and 300 Mod 256 = 44, and a value of 1000 gives Chr(3) and
            ' Chr(232).
            strCmmd = Chr(gbytID) + Chr(&H6) + Chr(intOffset \ 256) + Chr(intOffset Mod 256) + Chr(CLng(nUDZerosAna.Value) \ 256) + Chr(nUDZerosAna.Value Mod 256)

            ' Define the type of asyunchronous comm
            gAsyncCmmdSend(lngUboundAsynccMD).Buffer = strCmmd
            gAsyncCmmdSend(lngUboundAsynccMD).TimeOut = 1000
            gAsyncCmmdSend(lngUboundAsynccMD).CommandIndex = EnumAsyncCmmd.ZEROSAna

            ' Reached only when the offset lookup returned a nonzero value.
            If gblnReadWMP511 = True Then
                '  Set the acquisition turn from online polling to asyncchronous command
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Sub_UpdTableWMP511()
        End If
    End Sub


    ''' <summary>
    ''' Returns the Offset of the first WMP511_Config row whose Mnemonico equals the argument. A
    ''' missing row and a null Offset both give 0, which is the value both callers treat as not
    ''' found.
    ''' </summary>
    Private Function FunIntGetOffset(ByVal pstrMnemonico As String) As Integer
        '----------------------------------------------------------------------------------------
        'Retorna o offset de acordo com o mnemonico passado
        '----------------------------------------------------------------------------------------

        Dim strSql As String = ""
        Dim rs As DAO.Recordset : Dim intRet As Integer = 0

        ' Single quotes in the mnemonic are doubled so they stay inside the SQL string literal;
        ' for example, O'x becomes O''x.
        strSql = "SELECT * FROM WMP511_Config WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "';"

        ' Opens a dynaset on the shared gdbTrab database. Only the current first row is read if
        ' several rows share the mnemonic.
        rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF = False Then
            If IsDBNull(rs.Fields("Offset").Value) = False Then
                ' Assigning the field value to an Integer converts it.
                intRet = rs.Fields("Offset").Value
            Else
                intRet = 0
            End If
        End If
        ' The recordset is closed on both the found path and the not-found path before the result
        ' is returned.
        rs.Close()

        FunIntGetOffset = intRet

    End Function

    ''' <summary>
    ''' Same flow as nUDZerosAna_ValueChanged, but for mnemonic Span_pwm and CommandIndex SPANAna; a
    ''' lookup result of 0 removes the new slot and warns.
    ''' </summary>
    Private Sub nUDSpansAna_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDSpansAna.ValueChanged
        Dim lngUboundAsynccMD As Long
        Dim intOffset As Integer
        Dim strCmmd As String

        lngUboundAsynccMD = 0
        strCmmd = ""

        If gintOnLineStatus And EnumOnLineStatus.CommOpen Then

            'Other Asyncmand should wait the response
            lngUboundAsynccMD = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD)

            ' Looked up after the array has grown, like in the Zero handler, so the shrink below
            ' is required.
            intOffset = Me.FunIntGetOffset("Span_pwm")

            If intOffset = 0 Then
                ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD - 1)
                MsgBox(GetStrings(348 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' For example, a value of 256 is sent as Chr(1) followed by Chr(0).
            strCmmd = Chr(gbytID) + Chr(&H6) + Chr(intOffset \ 256) + Chr(intOffset Mod 256) + Chr(CLng(nUDSpansAna.Value) \ 256) + Chr(nUDSpansAna.Value Mod 256)

            ' Define the type of asyunchronous comm
            gAsyncCmmdSend(lngUboundAsynccMD).Buffer = strCmmd
            gAsyncCmmdSend(lngUboundAsynccMD).TimeOut = 1000
            gAsyncCmmdSend(lngUboundAsynccMD).CommandIndex = EnumAsyncCmmd.SPANAna

            If gblnReadWMP511 = True Then
                '  Set the acquisition turn from online polling to asyncchronous command
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Sub_UpdTableWMP511()
        End If
    End Sub

    ''' <summary>
    ''' Queues a frame with function byte &amp;H3 instead of &amp;H6 and fixed characters in every
    ''' position after the ID: "V" and Chr(206) where other frames put the offset, then 0 and 1.
    ''' cmdEnviarSerial_Click uses the same two fixed characters.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        Dim lngUboundAsynccMD As Long
        Dim strCmmd As String

        lngUboundAsynccMD = 0
        strCmmd = ""

        If gintOnLineStatus And EnumOnLineStatus.CommOpen Then

            'Other Asyncmand should wait the response
            lngUboundAsynccMD = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD)

            ' Unlike the value-based frames, nothing here depends on a control, so repeated clicks
            ' queue identical entries.
            strCmmd = Chr(gbytID) + Chr(&H3) + "V" + Chr(206) + Chr(&H0) + Chr(&H1)

            ' Define the type of asyunchronous comm
            gAsyncCmmdSend(lngUboundAsynccMD).Buffer = strCmmd
            gAsyncCmmdSend(lngUboundAsynccMD).TimeOut = 1000
            gAsyncCmmdSend(lngUboundAsynccMD).CommandIndex = EnumAsyncCmmd.ReadSerial

            If gblnReadWMP511 = True Then
                '  Set the acquisition turn from online polling to asyncchronous command
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Sub_UpdTableWMP511()
        End If
    End Sub

    ''' <summary>
    ''' Writes nUDSerial.Value with function byte &amp;H6, using the same two fixed characters that
    ''' cmdLerSerial_Click sends.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngUboundAsynccMD As Long
        Dim strCmmd As String

        lngUboundAsynccMD = 0
        strCmmd = ""

        If gintOnLineStatus And EnumOnLineStatus.CommOpen Then

            'Other Asyncmand should wait the response
            lngUboundAsynccMD = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngUboundAsynccMD)

            ' The value is split high byte first; for example, 1234 becomes Chr(4) and Chr(210),
            ' since 1234 = 4 * 256 + 210.
            strCmmd = Chr(gbytID) + Chr(&H6) + "V" + Chr(206) + Chr(CLng(nUDSerial.Value) \ 256) + Chr(nUDSerial.Value Mod 256)

            ' Define the type of asyunchronous comm
            gAsyncCmmdSend(lngUboundAsynccMD).Buffer = strCmmd
            gAsyncCmmdSend(lngUboundAsynccMD).TimeOut = 1000
            gAsyncCmmdSend(lngUboundAsynccMD).CommandIndex = EnumAsyncCmmd.WriteSerial

            If gblnReadWMP511 = True Then
                '  Set the acquisition turn from online polling to asyncchronous command
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Sub_UpdTableWMP511()
        End If
    End Sub


    ''' <summary>
    ''' Same focus and file checks as txtFiltroPV_TextChanged, for txtFrequenciaPV.
    ''' </summary>
    Private Sub txtFrequenciaPV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrequenciaPV.TextChanged
        If txtFrequenciaPV.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same focus and file checks, for txtRotMin.
    ''' </summary>
    Private Sub txtRotMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRotMin.TextChanged
        If txtRotMin.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus and file checks, for txtRotMax.
    ''' </summary>
    Private Sub txtRotMax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRotMax.TextChanged
        If txtRotMax.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus and file checks, for txtZero_retrans.
    ''' </summary>
    Private Sub txtZero_retrans_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZero_retrans.TextChanged
        If txtZero_retrans.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus and file checks, for txtSpan_retrans.
    ''' </summary>
    Private Sub txtSpan_retrans_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpan_retrans.TextChanged
        If txtSpan_retrans.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus and file checks, for txtRotMinAtuadorFechaSP.
    ''' </summary>
    Private Sub txtRotMinAtuadorFechaSP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRotMinAtuadorFechaSP.TextChanged
        If txtRotMinAtuadorFechaSP.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus and file checks, for txtRotMaxAtuadorAbertoSP.
    ''' </summary>
    Private Sub txtRotMaxAtuadorAbertoSP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRotMaxAtuadorAbertoSP.TextChanged
        If txtRotMaxAtuadorAbertoSP.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus and file checks, for txtTempExcursaoValSP.
    ''' </summary>
    Private Sub txtTempExcursaoValSP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempExcursaoValSP.TextChanged
        If txtTempExcursaoValSP.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

End Class
