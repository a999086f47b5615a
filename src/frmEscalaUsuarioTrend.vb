' Edits the chart settings held in the shared gstrucChart structure: the constructor copies them
' into the controls, and the OK button writes them back after checking the point fields. The
' plot-sequence button also writes them back, then finds an open chart form and asks it to plot
' the chosen range. Bit 4 of gintOnLineStatus turns the sequence group off, both on activation and
' on each plot attempt. Option Compare Text makes string comparisons here ignore case, including
' the Select Case on form names.
Option Compare Text

Imports VBChart


Public Class frmEscalaUsuarioTrend

    ''' <summary>
    ''' The check runs on every activation, not just at construction, so a change to
    ''' gintOnLineStatus while the form is open is applied when the user returns to it.
    ''' </summary>
    Private Sub frmEscalaUsuarioTrend_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If (gintOnLineStatus And 4) = 4 Then
            gbPlotSequencia.Enabled = False
        Else
            gbPlotSequencia.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills every control from gstrucChart; the constructor calls it once, before localization and
    ''' before the form is shown.
    ''' </summary>
    Sub Sub_IniFormEsUsuaTrend()

        ndVMaxX.Value = gstrucChart.EsUsVMaxY
        ndVMinX.Value = gstrucChart.EsUsVMinY
        ndNDivX.Value = gstrucChart.EsUsDivY

        chkGridX.Checked = gstrucChart.VerGridX
        chkGridY.Checked = gstrucChart.VerGridY

        chkMarcadores.Checked = gstrucChart.VerMarcador
        chkMostrarValor.Checked = gstrucChart.VerValor

        picColor.BackColor = gstrucChart.CorFundo
        ' Any TipoEscala other than 0 is stored back as 1, so after this only 0 (automatic) or 1
        ' (user scale) remains.
        If gstrucChart.TipoEscala = 0 Then
            optEscAuto.Checked = True
        Else
            gstrucChart.TipoEscala = 1
            optEscUser.Checked = True
        End If

        ' Numeric fields are assigned to Text through implicit conversion; they are parsed again
        ' only in the two click handlers.
        txtQtdPontos.Text = gstrucChart.PontosJanela
        txtVarredura.Text = gstrucChart.Varredura


        txtTotalPontos.Text = gstrucChart.TPontosHis
        txtStartTrend.Text = gstrucChart.PlotPontoInicial
        txtPontoFinal.Text = gstrucChart.PlotPontoFinal

        If (gintOnLineStatus And 4) = 4 Then
            gbPlotSequencia.Enabled = False
        Else
            gbPlotSequencia.Enabled = True
        End If


        ' Items are appended, not replaced; a second call would list each chart type twice, so
        ' this runs only once, from the constructor.
        cmbEscolherGrafico.Items.Add("Funnel")
        cmbEscolherGrafico.Items.Add("BarStacked2D")
        cmbEscolherGrafico.Items.Add("BarStacked2DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStacked3D")
        cmbEscolherGrafico.Items.Add("BarStacked3DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStackedFloating2D")
        cmbEscolherGrafico.Items.Add("BarStackedFloating2DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStackedFloating3D")
        cmbEscolherGrafico.Items.Add("BarStackedFloating3DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStackedPercent2D")
        cmbEscolherGrafico.Items.Add("BarStackedPercent2DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStackedPercent3D")
        cmbEscolherGrafico.Items.Add("BarStackedPercent3DHorizontal")
        cmbEscolherGrafico.Items.Add("BarZCluster3D")
        cmbEscolherGrafico.Items.Add("BarZCluster3DHorizontal")
        cmbEscolherGrafico.Items.Add("Line2D")
        cmbEscolherGrafico.Items.Add("Line3D")
        cmbEscolherGrafico.Items.Add("Polar2D")
        cmbEscolherGrafico.Items.Add("Radar2D")
        cmbEscolherGrafico.Items.Add("Scatter2D")
        cmbEscolherGrafico.Items.Add("Scatter3D")
        cmbEscolherGrafico.Items.Add("Volume2D")

        ' Matching is against the exact strings added above; a selection change here fires the
        ' SelectedIndexChanged handler, which writes the same value back.
        cmbEscolherGrafico.SelectedItem = gstrucChart.TipoChart

    End Sub

    Private Sub frmEscalaUsuarioTrend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' The form makes itself an MDI child of frmMain and shows the parent, then loads values and
    ''' texts, so the Load handler has nothing left to do.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

        Sub_IniFormEsUsuaTrend()
        Sub_AtualizaLinguafrmEsUsuaTrend()


    End Sub

    ''' <summary>
    ''' Each caption is read from the string table at a fixed base index plus the gintLanguage
    ''' offset; optEscUser and gdbEsUsuario share index 254 and so show the same text.
    ''' </summary>
    Sub Sub_AtualizaLinguafrmEsUsuaTrend()

        gboxSetting.Text = GetStrings(122 + gintLanguage)
        lblSetting.Text = GetStrings(123 + gintLanguage)

        lblQtePontos.Text = GetStrings(124 + gintLanguage)

        lblTipGrafico.Text = GetStrings(125 + gintLanguage)

        chkMarcadores.Text = GetStrings(252 + gintLanguage)
        chkMostrarValor.Text = GetStrings(154 + gintLanguage)

        optEscAuto.Text = GetStrings(253 + gintLanguage)
        optEscUser.Text = GetStrings(254 + gintLanguage)

        gdbEsUsuario.Text = GetStrings(254 + gintLanguage)
        lblEscUsVMaxY.Text = GetStrings(255 + gintLanguage)
        lblEscUsVMinY.Text = GetStrings(256 + gintLanguage)
        lblEscUsNunDivY.Text = GetStrings(257 + gintLanguage)
        chkGridX.Text = GetStrings(258 + gintLanguage)
        chkGridY.Text = GetStrings(259 + gintLanguage)

        gbPlotSequencia.Text = GetStrings(260 + gintLanguage)
        lblPlotSeqTPontos.Text = GetStrings(261 + gintLanguage)
        lblPlotSeqPInic.Text = GetStrings(262 + gintLanguage) + ":"
        lblPlotSeqPFinal.Text = GetStrings(263 + gintLanguage) + ":"


        cmdPlotSequencia.Text = GetStrings(264 + gintLanguage)
        cmdOk.Text = GetStrings(88 + gintLanguage)

        Me.Text = GetStrings(265 + gintLanguage)

        gbChangeColor.Text = GetStrings(397 + gintLanguage)
        cmdCor.Text = GetStrings(398 + gintLanguage)

    End Sub

    ''' <summary>
    ''' Scale, grid, marker, color and point-count settings are saved first; if a later start or end
    ''' check fails, the method exits with those already in gstrucChart and the form stays open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click


        Dim sintPontoInicial As Integer
        Dim sintPontoFinal As Integer

        ' Max and min are rounded to two decimals here, unlike in the plot handler.
        gstrucChart.EsUsVMaxY = Math.Round(ndVMaxX.Value, 2)
        gstrucChart.EsUsVMinY = Math.Round(ndVMinX.Value, 2)
        gstrucChart.EsUsDivY = ndNDivX.Value

        gstrucChart.VerGridX = chkGridX.Checked
        gstrucChart.VerGridY = chkGridY.Checked

        gstrucChart.VerMarcador = chkMarcadores.Checked
        gstrucChart.VerValor = chkMostrarValor.Checked

        gstrucChart.CorFundo = picColor.BackColor

        If optEscAuto.Checked = True Then
            gstrucChart.TipoEscala = 0
        Else
            gstrucChart.TipoEscala = 1

        End If

        'Checar se é numerico
        If (EhInteiro(txtQtdPontos.Text) = True) Then
            ' CInt rounds, so "1.5" becomes 2 and passes. Text beyond Integer range takes the
            ' fallback below.
            If (CInt(txtQtdPontos.Text) > 1) Then
                ' Only integers greater than 1 are kept; "1", "0.4" (CInt gives 0) or text like
                ' "abc" all reset both the setting and the box to 60.
                gstrucChart.PontosJanela = CInt(txtQtdPontos.Text)
            Else
                gstrucChart.PontosJanela = 60
                txtQtdPontos.Text = 60
            End If
        Else
            gstrucChart.PontosJanela = 60
            txtQtdPontos.Text = 60
        End If


        ' Any numeric text of 1 or less, or non-numeric text, resets the setting and the box to
        ' 1000.
        If (IsNumeric(txtVarredura.Text) = True) Then
            If (CInt(txtVarredura.Text) > 1) Then
                gstrucChart.Varredura = CInt(txtVarredura.Text)
            Else
                gstrucChart.Varredura = 1000
                txtVarredura.Text = 1000
            End If
        Else
            gstrucChart.Varredura = 1000
            txtVarredura.Text = 1000
        End If

        gstrucChart.TipoChart = cmbEscolherGrafico.SelectedItem

        ' The total-points text is stored as typed, with no check.
        gstrucChart.TPontosHis = txtTotalPontos.Text


        ' The start point must be non-empty, pass EhInteiro and be at least 0; otherwise message
        ' 266 is shown and the form stays open.
        If (txtStartTrend.Text.Length = 0) Then
            MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub

        Else
            'checa se é numerico
            If (EhInteiro(txtStartTrend.Text) = False) Then
                MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
                Exit Sub
            Else
                ' Para nao permitir numeros negativos
                If (CInt(txtStartTrend.Text) < 0) Then
                    MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            sintPontoInicial = txtStartTrend.Text
        End If


        ' Empty text fails IsNumeric inside EhInteiro, so a blank end point also gets message 267.
        If (txtPontoFinal.Text.Length < 0) Or (EhInteiro(txtPontoFinal.Text) = False) Then
            MsgBox(GetStrings(267 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        ElseIf (CInt(txtPontoFinal.Text) < 0) Then
            MsgBox(GetStrings(267 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        Else
            sintPontoFinal = txtPontoFinal.Text
        End If


        ' Reversed points are swapped in both boxes and re-read, so the stored start never exceeds
        ' the end; for example start 50 and end 10 become start 10 and end 50.
        If (sintPontoFinal < sintPontoInicial) Then
            txtStartTrend.Text = sintPontoFinal.ToString
            txtPontoFinal.Text = sintPontoInicial.ToString
            sintPontoFinal = txtPontoFinal.Text.ToString
            sintPontoInicial = txtStartTrend.Text.ToString
        End If

        gstrucChart.PlotPontoInicial = sintPontoInicial
        gstrucChart.PlotPontoFinal = sintPontoFinal
        ' Reached only when both points pass, so the form closes only with a valid range saved.
        Me.Close()


    End Sub

    ''' <summary>
    ''' Accepts numeric text that CInt can round into an Integer without overflow: "2147483647.4"
    ''' passes and rounds to Integer.MaxValue, while "2147483647.6" fails. Fractions pass too, so
    ''' "1.5" is accepted and later becomes 2.
    ''' </summary>
    Private Function EhInteiro(ByVal texto As String) As Boolean
        Return IsNumeric(texto) AndAlso CDbl(texto) > Integer.MinValue - 0.5 AndAlso CDbl(texto) < Integer.MaxValue + 0.5
    End Function

    Private Sub ndNDivX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ndNDivX.ValueChanged


    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPlotSeqTPontos.Click

    End Sub

    Private Sub cmdPlotSequencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlotSequencia.Click


        Dim intCodEquipamento As Integer = 0
        Dim strNomeEquipamento As String = ""

        Dim booChart As Boolean
        Dim booVBChartWMP511 As Boolean

        Dim sintPontoInicial As Integer
        Dim sintPontoFinal As Integer

        Sub_GetIDandNomeEqui(intCodEquipamento, strNomeEquipamento)

        ' The first matching chart form ends the scan: frmVBChart sets both flags,
        ' frmVBChartWMP511 sets only booChart. Case is ignored because of Option Compare Text.
        For Each f As Form In My.Application.OpenForms
            Select Case f.Name
                Case "frmVBChart"
                    booChart = True
                    booVBChartWMP511 = True
                    Exit For
                Case "frmVBChartWMP511"
                    booChart = True
                    Exit For
                Case Else

            End Select
        Next

        ' With neither chart form open, message 268 is shown and no setting is changed.
        If booChart = False Then
            MsgBox(GetStrings(268 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Disabling the group here does not stop this handler; the checks and the plot below still
        ' run.
        If (gintOnLineStatus And 4) = 4 Then
            gbPlotSequencia.Enabled = False
        Else
            gbPlotSequencia.Enabled = True
        End If

        ' Same start and end checks and messages as in the OK handler.
        If (txtStartTrend.Text.Length = 0) Then
            MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        Else
            'checa se é numerico
            If (EhInteiro(txtStartTrend.Text) = False) Then
                MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
                Exit Sub
            Else
                ' Para nao permitir numeros negativos
                If (CInt(txtStartTrend.Text) < 0) Then
                    MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
            sintPontoInicial = txtStartTrend.Text
        End If

        If (txtPontoFinal.Text.Length < 0) Or (EhInteiro(txtPontoFinal.Text) = False) Then
            MsgBox(GetStrings(267 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        ElseIf (CInt(txtPontoFinal.Text) < 0) Then
            MsgBox(GetStrings(267 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        Else
            sintPontoFinal = txtPontoFinal.Text
        End If

        ' Same swap as in the OK handler, so the span computed below is never negative.
        If (sintPontoFinal < sintPontoInicial) Then
            txtStartTrend.Text = sintPontoFinal.ToString
            txtPontoFinal.Text = sintPontoInicial.ToString
            sintPontoFinal = txtPontoFinal.Text
            sintPontoInicial = txtStartTrend.Text
        End If

        gstrucChart.PlotPontoInicial = sintPontoInicial
        gstrucChart.PlotPontoFinal = sintPontoFinal

        ' The span is end minus start; equal points, for example 20 and 20, give 0 and exit before
        ' the remaining settings are saved or anything is plotted.
        gstructDadosTrend.sintSizeSequencia = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial

        If gstructDadosTrend.sintSizeSequencia = 0 Then
            Exit Sub
        End If

        ' Copied without the two-decimal rounding that the OK handler applies.
        gstrucChart.EsUsVMaxY = ndVMaxX.Value
        gstrucChart.EsUsVMinY = ndVMinX.Value
        gstrucChart.EsUsDivY = ndNDivX.Value

        gstrucChart.VerGridX = chkGridX.Checked
        gstrucChart.VerGridY = chkGridY.Checked

        gstrucChart.VerMarcador = chkMarcadores.Checked
        gstrucChart.VerValor = chkMostrarValor.Checked

        If optEscAuto.Checked = True Then
            gstrucChart.TipoEscala = 0
        Else
            gstrucChart.TipoEscala = 1

        End If

        'Checar se é numerico
        If (EhInteiro(txtQtdPontos.Text) = True) Then
            If (CInt(txtQtdPontos.Text) > 1) Then
                gstrucChart.PontosJanela = CInt(txtQtdPontos.Text)
            Else
                gstrucChart.PontosJanela = 60
                txtQtdPontos.Text = 60
            End If
        Else
            gstrucChart.PontosJanela = 60
            txtQtdPontos.Text = 60
        End If


        If (IsNumeric(txtVarredura.Text) = True) Then
            If (CInt(txtVarredura.Text) > 1) Then
                gstrucChart.Varredura = CInt(txtVarredura.Text)
            Else
                gstrucChart.Varredura = 1000
                txtVarredura.Text = 1000
            End If
        Else
            gstrucChart.Varredura = 1000
            txtVarredura.Text = 1000
        End If

        gstrucChart.TipoChart = cmbEscolherGrafico.SelectedItem

        gstrucChart.TPontosHis = txtTotalPontos.Text
        ' The point count validated above is replaced by the span, so start 10 and end 70 store
        ' and show 60.
        gstrucChart.PontosJanela = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial

        txtQtdPontos.Text = gstrucChart.PontosJanela

        ' booVBChartWMP511 is True only when frmVBChart was found, so that form plots; otherwise
        ' frmVBChartWMP511 does.
        If booVBChartWMP511 = True Then
            frmVBChart.Sub_PlotSequencia()
        Else
            frmVBChartWMP511.Sub_PlotSequencia()
        End If

    End Sub

    Private Sub gboxSetting_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboxSetting.Enter

    End Sub

    Private Sub cmbEscolherGrafico_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cmbEscolherGrafico.KeyPress

    End Sub

    ''' <summary>
    ''' The chart type is saved as soon as the selection changes, even if the form is later left
    ''' without OK.
    ''' </summary>
    Private Sub cmbEscolherGrafico_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbEscolherGrafico.SelectedIndexChanged

        gstrucChart.TipoChart = cmbEscolherGrafico.SelectedItem

    End Sub

    ''' <summary>
    ''' Automatic scale disables the user-scale group and saves TipoEscala at once; the OK and plot
    ''' handlers later write the same value again.
    ''' </summary>
    Private Sub optEscAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEscAuto.CheckedChanged

        If optEscAuto.Checked = True Then
            gstrucChart.TipoEscala = 0
            gdbEsUsuario.Enabled = False
        Else
            gstrucChart.TipoEscala = 1
            gdbEsUsuario.Enabled = True
        End If

    End Sub

    Private Sub cmdPlotSequencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdPlotSequencia.KeyPress
        e.KeyChar = String.Empty


    End Sub

    ''' <summary>
    ''' The dialog opens on the current color; only OK changes the preview and gstrucChart.CorFundo,
    ''' which is saved right away, while the repaint below runs either way.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmdCor.Click
        Dim colorDlg As New ColorDialog

        colorDlg.AllowFullOpen = True

        colorDlg.Color = picColor.BackColor
        If colorDlg.ShowDialog() = DialogResult.OK Then
            picColor.BackColor = colorDlg.Color
            gstrucChart.CorFundo = picColor.BackColor
        End If
        'Se quiser que o form seja atualizado
        Me.Refresh()
    End Sub

    Private Sub ndVMaxX_ValueChanged(sender As Object, e As EventArgs) Handles ndVMaxX.ValueChanged

    End Sub
End Class
