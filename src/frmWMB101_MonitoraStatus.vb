''' <summary>
''' Displays four device states (an enable flag, an alarm, auto/manual mode and a relay set/reset)
''' as bulb widgets with matching text labels, and lets the user switch the relay. AtualizaLeds is
''' the single routine that turns four integer values into bulb and label states; the form calls it
''' once on load with defaults, and it is public so other code can push fresh values. The two relay
''' buttons share one flow: they run only when the online flag is up, look up the relay's offset,
''' store the new value through MDBFunInt_UpdateConfigWMB101, then append a six-byte write frame to
''' the shared gAsyncCmmdSend array.
''' </summary>
Public Class frmWMB101_MonitoraStatus

    Private Sub frmWMB101_MonitoraStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblStatusEnDig.Text = String.Empty
        lblStatusAlarme.Text = String.Empty
        lblStatusAutoManual.Text = String.Empty
        lblSetReset.Text = String.Empty

        ' The initial view shows the enable and alarm bulbs off, mode Manual and the relay Reset,
        ' until real values arrive.
        Call AtualizaLeds(0, 0, 1, 0)

    End Sub

    Public Sub AtualizaLeds(ByVal pintVlrSED As Integer, ByVal pintVlrSRA As Integer, ByVal pintSTA As Integer, ByVal pintSetReset As Integer)

        Dim lint_ID As Integer = 0
        Dim lstr_Name As String = ""
        Call Sub_GetIDandNomeEqui(lint_ID, lstr_Name)

        'Begin - Leds tela
        Dim oStopLightSEnDig As GraphicsServer.GSNet.Widgets.StopLight = VbWidgetSEnDig.Widget.DeviceList.Item(0)
        ' Each indicator is a StopLight whose first device and first bulb carry the state, so the
        ' designer widgets must hold at least one of each.
        Dim oBulbSEnDig As GraphicsServer.GSNet.Widgets.Bulb
        oBulbSEnDig = oStopLightSEnDig.BulbList.GetBulb(0)

        Dim oStopLightSAlarme As GraphicsServer.GSNet.Widgets.StopLight = VbWidgetSAlarme.Widget.DeviceList.Item(0)
        Dim oBulbSAlarme As GraphicsServer.GSNet.Widgets.Bulb
        oBulbSAlarme = oStopLightSAlarme.BulbList.GetBulb(0)

        Dim oStopLightSAutoManual As GraphicsServer.GSNet.Widgets.StopLight = VbWidgetSAutoManual.Widget.DeviceList.Item(0)
        Dim oBulbSAutoManual As GraphicsServer.GSNet.Widgets.Bulb
        oBulbSAutoManual = oStopLightSAutoManual.BulbList.GetBulb(0)

        Dim oStopLightSetReset As GraphicsServer.GSNet.Widgets.StopLight = VbWidgetSetReset.Widget.DeviceList.Item(0)
        Dim oBulbSetReset As GraphicsServer.GSNet.Widgets.Bulb
        oBulbSetReset = oStopLightSetReset.BulbList.GetBulb(0)

        ' For the enable and alarm inputs, any nonzero value counts as active. For example, 2 or
        ' -1 both show Ativado.
        If pintVlrSED = 0 Then
            oBulbSEnDig.IsActive = False
            lblStatusEnDig.Text = CStr("Desativado")
        Else
            oBulbSEnDig.IsActive = True
            lblStatusEnDig.Text = CStr("Ativado")
        End If

        If pintVlrSRA = 0 Then
            oBulbSAlarme.IsActive = False
            lblStatusAlarme.Text = CStr("Desativado")
        Else
            oBulbSAlarme.IsActive = True
            lblStatusAlarme.Text = CStr("Ativado")
        End If

        ' Only the lowest bit decides the mode. For example, 3 And 1 = 1 gives Manual, and 2 And 1
        ' = 0 gives Automático, so both Case branches cover every input.
        Select Case pintSTA And &H1
            Case 1
                oBulbSAutoManual.IsActive = True
                lblStatusAutoManual.Text = CStr("Manual")
            Case 0
                oBulbSAutoManual.IsActive = False
                lblStatusAutoManual.Text = CStr("Automático")
        End Select


        ' Unlike the other inputs, only exactly 1 means Set, and any other value, including 2,
        ' shows Reset.
        If pintSetReset = 1 Then
            oBulbSetReset.IsActive = True
            lblSetReset.Text = CStr("Set")
        Else
            oBulbSetReset.IsActive = False
            lblSetReset.Text = CStr("Reset")
        End If


        ' Forces an immediate repaint so the bulb and label changes appear even when called
        ' outside normal message handling.
        Me.Refresh()

    End Sub


    Public Sub New()

        ' Esta chamada é solicitada pelo Windows Form Designer.
        InitializeComponent()

        'Garante o GMain
        MdiParent = frmMain
        ' Makes this form an MDI child of the main form and ensures that main window is visible
        ' before the child is shown.
        frmMain.Show()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub
    Private Sub cmdSetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetRele.Click
        Dim lint_NumCommands As Long = 0

        ' Bit 0 of gintOnLineStatus gates the whole command; when it is clear the click silently
        ' does nothing.
        If (gintOnLineStatus And 1) <> 0 Then
            Dim lint_ValtoSend As Integer = 0
            lint_ValtoSend = 1
            ' A negative offset means the lookup failed, so nothing is stored or queued.
            Dim lint_offsetPosition As Integer = MDBFunInt_GetOffsetWMB101("REL")
            If lint_offsetPosition < 0 Then
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' The stored relay value is written before anything is queued. If that fails, the
            ' click ends before anything is queued.
            If MDBFunInt_UpdateConfigWMB101("REL", lint_ValtoSend) > 0 Then
            Else
                MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim lintIndex As Integer = 0
            Dim strlabelaux As String = ""

            'Alimentando Comando Assíncrono com o valor digitado
            'Alimentando Array Assíncrono para envio da nova configuracão
            lint_NumCommands = UBound(gAsyncCmmdSend) + 1
            ' UBound + 1 is the next free index; Preserve keeps the entries already waiting so
            ' this command is appended at the end.
            ReDim Preserve gAsyncCmmdSend(0 To lint_NumCommands)

            'Carga Fixa baseada no offset de cada variável
            If lint_offsetPosition > -1 Then
                ' Frame bytes: device ID, 0x06, offset high, offset low, value high, value low.
                ' For example, offset 300 with value 1 gives Chr(1) & Chr(44) & Chr(0) & Chr(1)
                ' after the first two bytes.
                gAsyncCmmdSend(lint_NumCommands).Buffer = Chr(gbytID) & Chr(&H6) & Chr(lint_offsetPosition \ &H100) & Chr(lint_offsetPosition Mod &H100) & Chr(lint_ValtoSend \ &H100) & Chr(lint_ValtoSend Mod &H100)
                ' The timeout is set to 1 * 1000, that is 1000, for this queued command.
                gAsyncCmmdSend(lint_NumCommands).TimeOut = 1 * 1000
                gAsyncCmmdSend(lint_NumCommands).CommandIndex = 203
            Else
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the set handler but stores and sends 0, so the frame ends in two zero bytes, with
    ''' the same command index 203.
    ''' </summary>
    Private Sub cmdResetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele.Click
        Dim lint_NumCommands As Long = 0

        If (gintOnLineStatus And 1) <> 0 Then
            Dim lint_ValtoSend As Integer = 0
            lint_ValtoSend = 0
            Dim lint_offsetPosition As Integer = MDBFunInt_GetOffsetWMB101("REL")
            If lint_offsetPosition < 0 Then
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If MDBFunInt_UpdateConfigWMB101("REL", lint_ValtoSend) > 0 Then
            Else
                MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim lintIndex As Integer = 0
            Dim strlabelaux As String = ""

            'Alimentando Comando Assíncrono com o valor digitado
            'Alimentando Array Assíncrono para envio da nova configuracão
            lint_NumCommands = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lint_NumCommands)

            'Carga Fixa baseada no offset de cada variável
            If lint_offsetPosition > -1 Then
                gAsyncCmmdSend(lint_NumCommands).Buffer = Chr(gbytID) & Chr(&H6) & Chr(lint_offsetPosition \ &H100) & Chr(lint_offsetPosition Mod &H100) & Chr(lint_ValtoSend \ &H100) & Chr(lint_ValtoSend Mod &H100)
                gAsyncCmmdSend(lint_NumCommands).TimeOut = 1 * 1000
                gAsyncCmmdSend(lint_NumCommands).CommandIndex = 203
            Else
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
            End If
        End If
    End Sub


End Class
