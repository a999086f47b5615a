' Displays a live alarm window for the selected equipment: two alarm banks with one LED widget per
' channel, plus relay reset and force buttons. The class is compiled only when
' SER_MK_R5_COMPATIBLE is not defined. The constructor makes the form an MDI child of frmMain,
' then sub_InicializarForm chooses 10 or 16 channels and lays out the controls from the equipment
' ID and, when online, the firmware values, and Sub_AtualizaLinguafrmWUI211_Alarmes then sets the
' captions. On each tick of tmrWUI211Alarme, both alarm values and the relay status are read and
' handed to AtualizaLeds. Option Compare Text makes string comparisons in this file, such as the
' caption check in FormClosing, ignore case.
Option Compare Text
#If Not SER_MK_R5_COMPATIBLE Then
Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme1Canal10 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C10 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal9 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C9 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal8 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C8 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal7 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C7 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal6 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C6 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl1C5 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl1C4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl1C3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl1C2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl1C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme2Canal10 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C10 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal9 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C9 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal8 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C8 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal7 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C7 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal6 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C6 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl2C5 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl2C4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl2C3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl2C2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetAl2C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdResetRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdLeitura As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents gbRele2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbRele1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbReles As System.Windows.Forms.GroupBox
    Friend WithEvents cmdResetRele2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Drives the periodic alarm reads; the handlers in this file only ever switch it off, in
    ''' FormClosing and again in FormClosed.
    ''' </summary>
    Friend WithEvents tmrWUI211Alarme As System.Windows.Forms.Timer
    Friend WithEvents gbAlarme1Canal16 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C16 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal15 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C15 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal14 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C14 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal13 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C13 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal12 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C12 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal11 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C11 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal16 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C16 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal15 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C15 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal14 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C14 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal13 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C13 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal12 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C12 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal11 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C11 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdForceRele2 As System.Windows.Forms.Button

    Private capturedNeedle As GraphicsServer.GSNet.Widgets.NeedleBase = Nothing
    Private capturedDevice As GraphicsServer.GSNet.Widgets.ScaleDeviceBase = Nothing
    ''' <summary>
    ''' Maps a channel number directly to the LED widget of alarm bank 1. sub_InicializarForm sizes
    ''' it to 10 or 16, element 0 is never filled, and it stays Nothing for equipment IDs that
    ''' routine does not handle.
    ''' </summary>
    Private sArrayLedAlarme1() As GraphicsServer.GSNet.Widgets.VBWidgetWin
    ''' <summary>
    ''' Same channel-to-LED mapping for alarm bank 2, sized and filled alongside sArrayLedAlarme1.
    ''' </summary>
    Private sArrayLedAlarme2() As GraphicsServer.GSNet.Widgets.VBWidgetWin

    ''' <summary>
    ''' Passes MnuMonitAlarms, with True as the third argument, to frmMain's menu and toolbar
    ''' routine once the close has gone through. The timer is stopped again here even though the
    ''' accepted branch of FormClosing already stopped it.
    ''' </summary>
    Private Sub frmWUI211_Alarmes_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        With frmMain

            .sub_AjustaMenuToolBar(.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

        End With

        tmrWUI211Alarme.Enabled = False
    End Sub

    ''' <summary>
    ''' The read button's caption doubles as a state flag. When it equals localized text 127,
    ''' compared without regard to case, text 275 is shown, the close is cancelled and the timer is
    ''' left running. Otherwise polling stops before the form goes away.
    ''' </summary>
    Private Sub frmWUI211_Alarmes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If cmdLeitura.Text = Garravel.GetStrings(127 + gintLanguage) Then

            MsgBox(GetStrings(275 + gintLanguage))
            e.Cancel = True

        Else

            tmrWUI211Alarme.Enabled = False

            ' Any nonzero gintOnLineStatus re-enables frmMain's online timer here, whereas
            ' sub_InicializarForm tests only bit 0 of the same value.
            If gintOnLineStatus <> 0 Then frmMain.tmrOnLineComm.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Each caption is a base string index plus gintLanguage, so the offset picks the translated
    ''' entry; with gintLanguage = 2, gbAlarme1 reads entry 14. The window title is built in
    ''' sub_InicializarForm from base 32 and is not refreshed by this routine.
    ''' </summary>
    Public Sub Sub_AtualizaLinguafrmWUI211_Alarmes()

        gbAlarme1.Text = GetStrings(12 + gintLanguage)
        gbAlarme2.Text = GetStrings(13 + gintLanguage)
        gbRele1.Text = GetStrings(90 + gintLanguage)
        gbRele2.Text = GetStrings(91 + gintLanguage)
        cmdResetRele1.Text = GetStrings(230 + gintLanguage)
        cmdResetRele2.Text = GetStrings(231 + gintLanguage)
        ' Setting text 77 replaces any text 127 caption, which is the value that makes FormClosing
        ' refuse to close.
        cmdLeitura.Text = GetStrings(77 + gintLanguage)
        cmdClose.Text = GetStrings(79 + gintLanguage)


    End Sub

    ''' <summary>
    ''' Picks the channel count and layout from the equipment ID. IDs 1 and 6 get 10 channels per
    ''' bank with a compacted, moved layout, and IDs 2, 5 and 26 get all 16 channels in the designer
    ''' positions. IDs 3, 4 and any other value change nothing, so both LED arrays stay Nothing and
    ''' the title keeps its designer text. The force-relay buttons appear only when bit 0 of
    ''' gintOnLineStatus is set and the second firmware value reaches the threshold for that
    ''' equipment.
    ''' </summary>
    Private Sub sub_InicializarForm()

        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        ' The locals start at 0 and are expected to be filled by this call; an ID left at 0
        ' matches no Case, so the form is left as designed.
        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        Select Case intIDEqui

            Case 1, 6

                ' ReDim with upper bound 10 gives indices 0 to 10, so slots 1 to 10 line up with
                ' channel numbers and slot 0 stays Nothing.
                ReDim sArrayLedAlarme1(10)

                Me.Text = strNomeEqui & "-" & GetStrings(32 + gintLanguage)

                'Alarme 1

                sArrayLedAlarme1(1) = VbWidgetAl1C1
                sArrayLedAlarme1(2) = VbWidgetAl1C2
                sArrayLedAlarme1(3) = VbWidgetAl1C3
                sArrayLedAlarme1(4) = VbWidgetAl1C4
                sArrayLedAlarme1(5) = VbWidgetAl1C5
                sArrayLedAlarme1(6) = VbWidgetAl1C6
                sArrayLedAlarme1(7) = VbWidgetAl1C7
                sArrayLedAlarme1(8) = VbWidgetAl1C8
                sArrayLedAlarme1(9) = VbWidgetAl1C9
                sArrayLedAlarme1(10) = VbWidgetAl1C10

                ' These six channel boxes are not used by this equipment.
                gbAlarme1Canal11.Visible = False
                gbAlarme1Canal12.Visible = False
                gbAlarme1Canal13.Visible = False
                gbAlarme1Canal14.Visible = False
                gbAlarme1Canal15.Visible = False
                gbAlarme1Canal16.Visible = False

                ' Moves channels 6 to 10 into the positions of boxes 9 to 13. The order matters
                ' because each source location is read before that box is itself moved: 9 and 10
                ' are read on the first two lines and overwritten on the last two. Reordering
                ' these lines would copy a position that had already changed.
                gbAlarme1Canal6.Location = gbAlarme1Canal9.Location
                gbAlarme1Canal7.Location = gbAlarme1Canal10.Location
                gbAlarme1Canal8.Location = gbAlarme1Canal11.Location
                gbAlarme1Canal9.Location = gbAlarme1Canal12.Location
                gbAlarme1Canal10.Location = gbAlarme1Canal13.Location

                ' Shrinks bank 1 to 339 by 161. The relay group then goes to (373, 3), and Close,
                ' Read, Reset 1 and Reset 2 are stacked at X 384 with Y 189, 224, 259 and 294, a
                ' 35-pixel step.
                gbAlarme1.Width = 339
                gbAlarme1.Height = 161

                Dim pntPoint As System.Drawing.Point

                pntPoint.X = 373
                pntPoint.Y = 3

                gbReles.Location = pntPoint

                pntPoint.X = 384
                pntPoint.Y = 189

                cmdClose.Location = pntPoint

                pntPoint.Y = 224

                cmdLeitura.Location = pntPoint

                pntPoint.Y = 259

                cmdResetRele1.Location = pntPoint

                pntPoint.Y = 294

                cmdResetRele2.Location = pntPoint

                ' Bank 2 gets the same reduced size so both banks match.
                gbAlarme2.Width = 339
                gbAlarme2.Height = 161

                ' Bit 0 of gintOnLineStatus gates the firmware query. When offline, the force
                ' buttons are hidden and the form width becomes the relay group's right edge plus
                ' 15.
                If (gintOnLineStatus And 1) <> 0 Then

                    Dim intA As Integer = 0
                    Dim intB As Integer = 0
                    Dim intC As Integer = 0

                    MDC_SubGetFirmwareMajorMinorRevision(intA, intB, intC)

                    ' For IDs 1 and 6, the second firmware value must be at least 5. Each force
                    ' button is placed 10 pixels to the right of its reset button on the same row;
                    ' a reset button 100 wide at X 384 puts its force button at X 494.
                    If intB >= 5 Then
                        pntPoint.X = cmdResetRele1.Location.X + cmdResetRele1.Width + 10
                        pntPoint.Y = 259

                        cmdForceRele1.Location = pntPoint
                        cmdForceRele1.Visible = True

                        pntPoint.X = cmdResetRele2.Location.X + cmdResetRele2.Width + 10
                        pntPoint.Y = 294

                        cmdForceRele2.Location = pntPoint
                        cmdForceRele2.Visible = True

                        ' The width is taken after cmdForceRele1 has been moved, so the form ends
                        ' 15 pixels past the button's new right edge.
                        Me.Width = cmdForceRele1.Location.X + cmdForceRele1.Size.Width + 15

                    Else

                        Me.Width = gbReles.Location.X + gbReles.Size.Width + 15
                        cmdForceRele1.Visible = False
                        cmdForceRele2.Visible = False

                    End If


                Else

                    Me.Width = gbReles.Location.X + gbReles.Size.Width + 15
                    cmdForceRele1.Visible = False
                    cmdForceRele2.Visible = False

                End If

                'Alarme 2

                ReDim sArrayLedAlarme2(10)

                sArrayLedAlarme2(1) = VbWidgetAl2C1
                sArrayLedAlarme2(2) = VbWidgetAl2C2
                sArrayLedAlarme2(3) = VbWidgetAl2C3
                sArrayLedAlarme2(4) = VbWidgetAl2C4
                sArrayLedAlarme2(5) = VbWidgetAl2C5
                sArrayLedAlarme2(6) = VbWidgetAl2C6
                sArrayLedAlarme2(7) = VbWidgetAl2C7
                sArrayLedAlarme2(8) = VbWidgetAl2C8
                sArrayLedAlarme2(9) = VbWidgetAl2C9
                sArrayLedAlarme2(10) = VbWidgetAl2C10

                ' Bank 2 hides the same six channels as bank 1.
                gbAlarme2Canal11.Visible = False
                gbAlarme2Canal12.Visible = False
                gbAlarme2Canal13.Visible = False
                gbAlarme2Canal14.Visible = False
                gbAlarme2Canal15.Visible = False
                gbAlarme2Canal16.Visible = False

                ' Bank 2 uses the same order-sensitive shift as bank 1, with each source read
                ' before it is overwritten.
                gbAlarme2Canal6.Location = gbAlarme2Canal9.Location
                gbAlarme2Canal7.Location = gbAlarme2Canal10.Location
                gbAlarme2Canal8.Location = gbAlarme2Canal11.Location
                gbAlarme2Canal9.Location = gbAlarme2Canal12.Location
                gbAlarme2Canal10.Location = gbAlarme2Canal13.Location

            ' For 16-channel equipment, every slot is filled and channels 11 to 16 are made
            ' visible. No box or button is moved, so the designer positions stay in place.
            Case 2, 5, 26

                ' Upper bound 16 gives indices 0 to 16, again leaving slot 0 empty.
                ReDim sArrayLedAlarme1(16)

                Me.Text = strNomeEqui & "-" & GetStrings(32 + gintLanguage)

                'Alarme 1
                sArrayLedAlarme1(1) = VbWidgetAl1C1
                sArrayLedAlarme1(2) = VbWidgetAl1C2
                sArrayLedAlarme1(3) = VbWidgetAl1C3
                sArrayLedAlarme1(4) = VbWidgetAl1C4
                sArrayLedAlarme1(5) = VbWidgetAl1C5
                sArrayLedAlarme1(6) = VbWidgetAl1C6
                sArrayLedAlarme1(7) = VbWidgetAl1C7
                sArrayLedAlarme1(8) = VbWidgetAl1C8
                sArrayLedAlarme1(9) = VbWidgetAl1C9
                sArrayLedAlarme1(10) = VbWidgetAl1C10
                sArrayLedAlarme1(11) = VbWidgetAl1C11
                sArrayLedAlarme1(12) = VbWidgetAl1C12
                sArrayLedAlarme1(13) = VbWidgetAl1C13
                sArrayLedAlarme1(14) = VbWidgetAl1C14
                sArrayLedAlarme1(15) = VbWidgetAl1C15
                sArrayLedAlarme1(16) = VbWidgetAl1C16

                gbAlarme1Canal11.Visible = True
                gbAlarme1Canal12.Visible = True
                gbAlarme1Canal13.Visible = True
                gbAlarme1Canal14.Visible = True
                gbAlarme1Canal15.Visible = True
                gbAlarme1Canal16.Visible = True

                'Alarme 2

                ReDim sArrayLedAlarme2(16)

                sArrayLedAlarme2(1) = VbWidgetAl2C1
                sArrayLedAlarme2(2) = VbWidgetAl2C2
                sArrayLedAlarme2(3) = VbWidgetAl2C3
                sArrayLedAlarme2(4) = VbWidgetAl2C4
                sArrayLedAlarme2(5) = VbWidgetAl2C5
                sArrayLedAlarme2(6) = VbWidgetAl2C6
                sArrayLedAlarme2(7) = VbWidgetAl2C7
                sArrayLedAlarme2(8) = VbWidgetAl2C8
                sArrayLedAlarme2(9) = VbWidgetAl2C9
                sArrayLedAlarme2(10) = VbWidgetAl2C10
                sArrayLedAlarme2(11) = VbWidgetAl2C11
                sArrayLedAlarme2(12) = VbWidgetAl2C12
                sArrayLedAlarme2(13) = VbWidgetAl2C13
                sArrayLedAlarme2(14) = VbWidgetAl2C14
                sArrayLedAlarme2(15) = VbWidgetAl2C15
                sArrayLedAlarme2(16) = VbWidgetAl2C16

                gbAlarme2Canal11.Visible = True
                gbAlarme2Canal12.Visible = True
                gbAlarme2Canal13.Visible = True
                gbAlarme2Canal14.Visible = True
                gbAlarme2Canal15.Visible = True
                gbAlarme2Canal16.Visible = True

                If (gintOnLineStatus And 1) <> 0 Then

                    Dim intA As Integer = 0
                    Dim intB As Integer = 0
                    Dim intC As Integer = 0

                    MDC_SubGetFirmwareMajorMinorRevision(intA, intB, intC)

                    ' The threshold depends on the ID: 5 needs a second firmware value of at least
                    ' 5, while 2 and 26 need at least 1. For example, ID 26 with value 0 hides the
                    ' force buttons, and ID 2 with value 3 shows them.
                    Dim intMinIdxForce As Integer = 0

                    If intIDEqui = 5 Then
                        intMinIdxForce = 5
                    Else
                        intMinIdxForce = 1
                    End If

                    If intB >= intMinIdxForce Then

                        ' cmdForceRele1 is not relocated in this branch, so the width is taken
                        ' from its designer position.
                        Me.Width = cmdForceRele1.Location.X + cmdForceRele1.Size.Width + 15
                        cmdForceRele1.Visible = True
                        cmdForceRele2.Visible = True

                    Else

                        Me.Width = gbReles.Location.X + gbReles.Size.Width + 15
                        cmdForceRele1.Visible = False
                        cmdForceRele2.Visible = False

                    End If

                Else

                    Me.Width = gbReles.Location.X + gbReles.Size.Width + 15
                    cmdForceRele1.Visible = False
                    cmdForceRele2.Visible = False

                End If

            ' IDs 3 and 4 take no action, the same as any ID not listed.
            Case 3


            Case 4

        End Select


    End Sub

    Private Sub frmWUI211_Alarmes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Every call here depends on the controls that InitializeComponent creates. frmMain becomes
    ''' the MDI parent and is shown before the layout code runs, and the captions are applied after
    ''' the layout.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        MdiParent = frmMain

        frmMain.Show()

        sub_InicializarForm()

        Sub_AtualizaLinguafrmWUI211_Alarmes()


    End Sub

    ''' <summary>
    ''' The tick runs on the UI thread and calls the read synchronously, so the window does not
    ''' repaint until Sub_ReadAlarmesWUI211 returns.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWUI211Alarme.Tick


        ' DateAndTime.Timer returns the seconds since midnight as a Single, so t2 - t1 is the read
        ' time in seconds, written only to debug output.
        Dim t1 As Single = DateAndTime.Timer

        Dim intAlarm1 As Integer = 0
        Dim intAlarm2 As Integer = 0
        Dim intStatusRele As Integer = 0

        ' The three values are filled in by the read; their starting value of 0 is what
        ' AtualizaLeds receives if the call leaves them unchanged.
        Sub_ReadAlarmesWUI211(intAlarm1, intAlarm2, intStatusRele)

        Dim t2 As Single = DateAndTime.Timer

        Debug.Print(t2 - t1)

        ' The two alarm values and the relay status are passed to AtualizaLeds unchanged.
        AtualizaLeds(intAlarm1, intAlarm2, intStatusRele)

        ' Every tick closes frmPrgBar and hides status panel 3, whether or not either is open or
        ' visible. Refresh then forces an immediate repaint of the updated LEDs.
        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        Me.Refresh()
    End Sub

End Class
#End If
