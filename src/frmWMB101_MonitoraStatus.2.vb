' Shows four on/off statuses of a WMB101 unit as lamp widgets with text labels, and lets the user
' set or reset its relay. AtualizaLeds is the one place that turns integer values into each lamp's
' IsActive flag and label text. It runs once on load with a default state, and it is public so
' other code can push new values. Each relay button first stores the new value through
' MDBFunInt_UpdateConfigWMB101, then appends a six-byte frame to the shared gAsyncCmmdSend array.
Imports GraphicsServer.GSNet.Widgets

Public Class frmWMB101_MonitoraStatus

    Private Sub frmWMB101_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblStatusEnDig.Text = String.Empty
        lblStatusAlarme.Text = String.Empty
        lblStatusAutoManual.Text = String.Empty
        lblSetReset.Text = String.Empty
        ' Starts with the first two lamps off, the mode lamp showing Manual and the last lamp
        ' showing Reset, until real values arrive through AtualizaLeds.
        AtualizaLeds(0, 0, 1, 0)
    End Sub


    ''' <summary>
    ''' Any nonzero pintVlrSED or pintVlrSRA lights its lamp as Ativado, and only the lowest bit of
    ''' pintSTA counts. For pintSetReset only exactly 1 gives Set, so a value of 2 reads as Reset.
    ''' </summary>
    Public Sub AtualizaLeds(ByVal pintVlrSED As Integer, _
                            ByVal pintVlrSRA As Integer, _
                            ByVal pintSTA As Integer, _
                            ByVal pintSetReset As Integer)

        Dim lintIDtemp As Integer = 0
        Dim lstrNometemp As String = ""
        Sub_GetIDandNomeEqui(lintIDtemp, lstrNometemp)

        Dim bulSED As Bulb
        Dim bulSRA As Bulb
        Dim bulManAuto As Bulb
        Dim bulSetReset As Bulb

        ' Each widget must hold a StopLight as its first device, because the cast throws if it
        ' holds another type. The first bulb of that light is the one toggled.
        Dim widget As VBWidgetWin = VbWidgetSEnDig
        bulSED = CType(widget.Widget.DeviceList(0), StopLight).BulbList.GetBulb(0)

        widget = VbWidgetSAlarme
        bulSRA = CType(widget.Widget.DeviceList(0), StopLight).BulbList.GetBulb(0)

        widget = VbWidgetSAutoManual
        bulManAuto = CType(widget.Widget.DeviceList(0), StopLight).BulbList.GetBulb(0)

        widget = VbWidgetSetReset
        bulSetReset = CType(widget.Widget.DeviceList(0), StopLight).BulbList.GetBulb(0)

        If pintVlrSED = 0 Then
            bulSED.IsActive = False 'red
            lblStatusEnDig.Text = "Desativado"
        Else
            bulSED.IsActive = True 'green
            lblStatusEnDig.Text = "Ativado"
        End If
        If pintVlrSRA = 0 Then
            bulSRA.IsActive = False 'red
            lblStatusAlarme.Text = "Desativado"
        Else
            bulSRA.IsActive = True 'green
            lblStatusAlarme.Text = "Ativado"
        End If
        ' Masking with 1 means the two cases cover every input: 3 gives 1 (Manual) and 2 gives 0
        ' (Automático).
        Select Case pintSTA And 1
            Case 1 : bulManAuto.IsActive = True 'green
                lblStatusAutoManual.Text = "Manual"
            Case 0 : bulManAuto.IsActive = False 'red
                lblStatusAutoManual.Text = "Automático"
        End Select
        If pintSetReset = 1 Then
            bulSetReset.IsActive = True 'green
            lblSetReset.Text = "Set"
        Else
            bulSetReset.IsActive = False 'red
            lblSetReset.Text = "Reset"
        End If

        ' Repaints the form at once, so all four changes show together.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Attaches the form to frmMain as an MDI child and shows that parent window.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does nothing unless the lowest bit of gintOnLineStatus is set. The stored configuration is
    ''' updated before the command is queued, so a failed update leaves the queue untouched.
    ''' </summary>
    Private Sub cmdSetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetRele.Click
        Dim lngQntCmmdSerSend As Long = 0
        Dim intParam As Integer = 0
        Dim intParamOffset As Integer = 0

        If gintOnLineStatus And 1 Then

            intParam = 1

            ' A negative offset means the lookup failed, and the handler ends before anything is
            ' stored or queued.
            intParamOffset = MDBFunInt_GetOffsetWMB101("REL")
            If intParamOffset < 0 Then
                MsgBox("Erro ao processar o comando.", vbCritical)
                Exit Sub
            End If

            If Not MDBFunInt_UpdateConfigWMB101("REL", intParam) > 0 Then
                MsgBox("Não foi possível processar o comando.", vbCritical)
                Exit Sub
            Else
                ' Grows the shared array by one while keeping existing entries, then fills the new
                ' last slot.
                lngQntCmmdSerSend = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngQntCmmdSerSend)
                If intParamOffset > -1 Then
                    ' The frame is the gbytID byte, the byte 6, then the offset and the value,
                    ' each as high byte then low byte. An offset of 300 with value 1 gives bytes
                    ' 1, 44, 0, 1.
                    gAsyncCmmdSend(lngQntCmmdSerSend).Buffer = Chr(gbytID) & Chr(6) & _
                    Chr(intParamOffset \ 256) & Chr(intParamOffset Mod 256) & Chr(intParam \ 256) & Chr(intParam Mod 256)
                    gAsyncCmmdSend(lngQntCmmdSerSend).TimeOut = 1000
                    gAsyncCmmdSend(lngQntCmmdSerSend).CommandIndex = 203
                Else
                    MsgBox("Erro ao processar o comando.", vbCritical)
                    Exit Sub
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps and checks as the set handler, but stores and queues the value 0.
    ''' </summary>
    Private Sub cmdResetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele.Click
        Dim lngQntCmmdSerSend As Long = 0
        Dim intParam As Integer = 0
        Dim intParamOffset As Integer = 0

        If gintOnLineStatus And 1 Then

            intParam = 0

            intParamOffset = MDBFunInt_GetOffsetWMB101("REL")
            If intParamOffset < 0 Then
                MsgBox("Erro ao processar o comando.", vbCritical)
                Exit Sub
            End If

            If Not MDBFunInt_UpdateConfigWMB101("REL", intParam) > 0 Then
                MsgBox("Não foi possível processar o comando.", vbCritical)
                Exit Sub
            Else
                lngQntCmmdSerSend = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngQntCmmdSerSend)
                If intParamOffset > -1 Then
                    gAsyncCmmdSend(lngQntCmmdSerSend).Buffer = Chr(gbytID) & Chr(6) & _
                    Chr(intParamOffset \ 256) & Chr(intParamOffset Mod 256) & Chr(intParam \ 256) & Chr(intParam Mod 256)
                    gAsyncCmmdSend(lngQntCmmdSerSend).TimeOut = 1000
                    gAsyncCmmdSend(lngQntCmmdSerSend).CommandIndex = 203
                Else
                    MsgBox("Erro ao processar o comando.", vbCritical)
                    Exit Sub
                End If
            End If
        End If

    End Sub
End Class
