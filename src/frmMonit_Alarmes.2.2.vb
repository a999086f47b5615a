' Shows and refreshes the alarm and relay state of a connected device in a child window of
' frmMain. The constructor builds the layout for the current equipment type and then applies the
' language strings. After that, each tick of tmrWUI211Alarme reads two alarm values and a relay
' value and passes them to AtualizaLeds. Closing is blocked while the read button shows the
' caption at string 127. When the form does close, its timer stops, frmMain's online communication
' timer is resumed and the monitoring menu entry is updated.
Option Compare Text

Imports System.IO.File


Imports System.Windows.Forms


Imports System
Imports System.Drawing
Imports GraphicsServer.GSNet.DataService
Imports GraphicsServer.GSNet.Widgets
Imports GraphicsServer.GSNet.Widgets.ChartObjects


Imports System.Math
Imports MathNet.Numerics
Imports MathNet.Numerics.Distributions


Imports System.Security
Imports System.Security.Permissions
Imports GraphicsServer.GSNet.Widgets.GlassGradientPainter

Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

#Region "Declarações"

#End Region

#Region "Métodos"

    Private Sub frmWUI211_Alarmes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Runs after closing is final, so the menu entry is updated only when the form is really
        ' gone; a close cancelled in FormClosing never reaches here.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

        tmrWUI211Alarme.Enabled = False

    End Sub

    Private Sub frmWUI211_Alarmes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The read button's caption acts as the form's state: the caption at string 127 (plus the
        ' language offset) means closing is refused.
        If cmdLeitura.Text = GetStrings(127 + gintLanguage) Then
            MsgBox(GetStrings(275 + gintLanguage))
            ' Cancelling keeps the form open, so the timer and frmMain.tmrOnLineComm stay as they
            ' are.
            e.Cancel = True
        Else
            tmrWUI211Alarme.Enabled = False
            ' Any nonzero gintOnLineStatus restarts the main form's online timer, so monitoring
            ' goes back to frmMain once this form stops reading.
            If gintOnLineStatus <> 0 Then
                frmMain.tmrOnLineComm.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each caption is GetStrings(base + gintLanguage), so gintLanguage works as an offset into one
    ''' string table. Calling this also resets cmdLeitura to the base-77 caption, which FormClosing
    ''' does not treat as busy.
    ''' </summary>
    Public Sub Sub_AtualizaLinguafrmWUI211_Alarmes()

        gbAlarme1.Text = GetStrings(12 + gintLanguage)
        gbAlarme2.Text = GetStrings(13 + gintLanguage)
        gbRele1.Text = GetStrings(90 + gintLanguage)
        gbRele2.Text = GetStrings(91 + gintLanguage)
        cmdResetRele1.Text = GetStrings(230 + gintLanguage)
        cmdResetRele2.Text = GetStrings(231 + gintLanguage)
        cmdLeitura.Text = GetStrings(77 + gintLanguage)
        cmdClose.Text = GetStrings(79 + gintLanguage)

    End Sub

    ''' <summary>
    ''' Lays out the form for the equipment id given by Sub_GetIDandNomeEqui. Ids 1 and 6 use 10
    ''' channels per alarm group, and ids 2, 5 and 26 use 16. Ids 3 and 4, and any other id, leave
    ''' the designer layout and the LED arrays as they are.
    ''' </summary>
    Private Sub sub_InicializarForm()

        Dim id_equipamento As Integer = 0
        Dim nome_equipamento As String = ""

        Call Sub_GetIDandNomeEqui(id_equipamento, nome_equipamento)

        Select Case id_equipamento
            Case 1, 6

                ' Upper bound 10 gives slots 0 to 10; only 1 to 10 are filled, so the channel
                ' number is the index.
                ReDim sArrayLedAlarme1(10)

                Me.Text = nome_equipamento + "-" + GetStrings(32 + gintLanguage)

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

                gbAlarme1Canal11.Visible = False
                gbAlarme1Canal12.Visible = False
                gbAlarme1Canal13.Visible = False
                gbAlarme1Canal14.Visible = False
                gbAlarme1Canal15.Visible = False
                gbAlarme1Canal16.Visible = False

                ' Moves channels 6 to 10 into the slots of channels 9 to 13 to close up the
                ' layout. The order matters: each source control, such as gbAlarme1Canal9, is read
                ' here before its own move at a later line. Reordering these lines would copy an
                ' already-moved position.
                gbAlarme1Canal6.Location = gbAlarme1Canal9.Location
                gbAlarme1Canal7.Location = gbAlarme1Canal10.Location
                gbAlarme1Canal8.Location = gbAlarme1Canal11.Location
                gbAlarme1Canal9.Location = gbAlarme1Canal12.Location
                gbAlarme1Canal10.Location = gbAlarme1Canal13.Location

                ' Fixed size of the group once it holds only ten channels; gbAlarme2 is given the
                ' same size below.
                gbAlarme1.Width = 339
                gbAlarme1.Height = 161

                Dim p As System.Drawing.Point

                ' The relay box and the buttons move left to fit the narrower alarm groups, and
                ' the buttons are spaced 35 pixels apart vertically from Y=189.
                p.X = 373
                p.Y = 3
                gbReles.Location = p

                p.X = 384
                p.Y = 189
                cmdClose.Location = p
                p.Y = 224
                cmdLeitura.Location = p

                p.Y = 259
                cmdResetRele1.Location = p

                p.Y = 294
                cmdResetRele2.Location = p

                gbAlarme2.Width = 339
                gbAlarme2.Height = 161

                ' The firmware is queried only when bit 0 of gintOnLineStatus is set; otherwise
                ' the force buttons stay hidden.
                If (gintOnLineStatus And 1) <> 0 Then
                    Dim MajorVersao As Integer = 0
                    Dim MinorVersao As Integer = 0
                    Dim Revisao As Integer = 0
                    Call MDC_SubGetFirmwareMajorMinorRevision(MajorVersao, MinorVersao, Revisao)

                    ' Only MinorVersao is compared. Each force button is placed 10 pixels right of
                    ' its reset button, so with X=384 and a reset width w it sits at 394+w. The
                    ' form width then ends 15 pixels past that button's right edge.
                    If (MinorVersao >= 5) Then
                        p.X = cmdResetRele1.Location.X + cmdResetRele1.Width + 10
                        p.Y = 259
                        cmdForceRele1.Location = p
                        cmdForceRele1.Visible = True

                        p.X = cmdResetRele2.Location.X + cmdResetRele2.Width + 10
                        p.Y = 294
                        cmdForceRele2.Location = p
                        cmdForceRele2.Visible = True

                        Me.Width = CInt(cmdForceRele1.Location.X + cmdForceRele1.Size.Width + 15)

                    Else
                        ' Without force buttons, the form ends 15 pixels past the relay group box.
                        Me.Width = CInt(gbReles.Location.X + gbReles.Size.Width + 15)
                        cmdForceRele1.Visible = False
                        cmdForceRele2.Visible = False

                    End If

                Else
                    Me.Width = CInt(gbReles.Location.X + gbReles.Size.Width + 15)
                    cmdForceRele1.Visible = False
                    cmdForceRele2.Visible = False

                End If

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

                gbAlarme2Canal11.Visible = False
                gbAlarme2Canal12.Visible = False
                gbAlarme2Canal13.Visible = False
                gbAlarme2Canal14.Visible = False
                gbAlarme2Canal15.Visible = False
                gbAlarme2Canal16.Visible = False

                gbAlarme2Canal6.Location = gbAlarme2Canal9.Location
                gbAlarme2Canal7.Location = gbAlarme2Canal10.Location
                gbAlarme2Canal8.Location = gbAlarme2Canal11.Location
                gbAlarme2Canal9.Location = gbAlarme2Canal12.Location
                gbAlarme2Canal10.Location = gbAlarme2Canal13.Location

            Case 2, 5, 26
                ' Sixteen channels use slots 1 to 16. Channels 11 to 16 are made visible again,
                ' and the designer positions are kept.
                ReDim sArrayLedAlarme1(16)

                Me.Text = nome_equipamento + "-" + GetStrings(32 + gintLanguage)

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
                    Dim MajorVersao As Integer = 0
                    Dim MinorVersao As Integer = 0
                    Dim Revisao As Integer = 0
                    Call MDC_SubGetFirmwareMajorMinorRevision(MajorVersao, MinorVersao, Revisao)

                    Dim Vers_Alarmes As Integer = 0

                    ' Id 5 needs a minor firmware version of 5 or more for the force buttons; ids
                    ' 2 and 26 need 1 or more.
                    If id_equipamento = 5 Then
                        Vers_Alarmes = 5
                    Else
                        Vers_Alarmes = 1
                    End If

                    If (MinorVersao >= Vers_Alarmes) Then
                        ' Unlike the 10-channel case, the force buttons are not moved here, so
                        ' their designer position sets the form width.
                        Me.Width = CInt(cmdForceRele1.Location.X + cmdForceRele1.Size.Width + 15)
                        cmdForceRele1.Visible = True
                        cmdForceRele2.Visible = True
                    Else
                        Me.Width = CInt(gbReles.Location.X + gbReles.Size.Width + 15)
                        cmdForceRele1.Visible = False
                        cmdForceRele2.Visible = False
                    End If
                Else
                    Me.Width = CInt(gbReles.Location.X + gbReles.Size.Width + 15)
                    cmdForceRele1.Visible = False
                    cmdForceRele2.Visible = False
                End If

            Case 3, 4

        End Select

    End Sub

    Private Sub frmWUI211_Alarmes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#End Region

    ''' <summary>
    ''' Initialisation is done after InitializeComponent because it sets properties of the
    ''' designer's controls. Layout runs before the language captions, which set only text and do
    ''' not change positions.
    ''' </summary>
    Public Sub New()

        ' Chamada necessária para o Designer.
        InitializeComponent()

        ' Adicione quaisquer inicializações após a InitializeComponent().
        Me.MdiParent = frmMain
        ' The MDI parent is shown before this child's layout is built.
        frmMain.Show()

        Call sub_InicializarForm()
        Call Sub_AtualizaLinguafrmWUI211_Alarmes()

    End Sub

    ''' <summary>
    ''' One polling cycle. Sub_ReadAlarmesWUI211 fills the three integers by reference, and
    ''' AtualizaLeds then applies them to the display.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWUI211Alarme.Tick

        Dim my_tempo_1 As Single
        Dim my_tempo_2 As Single

        Dim my_alarme1 As Integer
        Dim my_alarme2 As Integer
        Dim my_reles As Integer


        my_tempo_1 = DateAndTime.Timer

        Call Sub_ReadAlarmesWUI211(my_alarme1, my_alarme2, my_reles)

        my_tempo_2 = DateAndTime.Timer

        Call AtualizaLeds(my_alarme1, my_alarme2, my_reles)

        ' Each tick closes the progress form and hides the third status panel, so these are
        ' cleared after every read, not only the first.
        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        ' Forces a repaint so the updated display appears before the next tick.
        Me.Refresh()


    End Sub


End Class
