' A configuration form that runs as an MDI child of frmMain, with captions for tabs, group boxes,
' labels and buttons that follow the current language. The constructor builds the designer
' controls, copies the alarm 1 and alarm 2 controls into small arrays indexed by alarm number, and
' then loads every caption. Each caption is fetched with GetStrings using a fixed base index plus
' gintLanguage. The window title is chosen from the equipment ID that Mod_Comm returns.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents Panel3 As System.Windows.Forms.Panel

#Region "Variáveis"
    ''' <summary>
    ''' Each array has an upper bound of 2. Index 0 stays Nothing, and indexes 1 and 2 hold the
    ''' controls for alarm 1 and alarm 2, so code can pick an alarm's controls by its number.
    ''' </summary>
    Private fcmbCondAlarme(2) As ComboBox
    Private fUpDowHisterese(2) As NumericUpDown
    Private fUpDowTEspera(2) As NumericUpDown
    Private fUpDowSetPoint(2) As NumericUpDown
    Private fintCanal As Integer = 1
    Private fintPDecimal As Integer = -1
    Private fblnCameFromAjustaMaxMinLin As Boolean = False

    ''' <summary>
    ''' An upper bound of 50 gives 51 slots, numbered 0 to 50.
    ''' </summary>
    Private fdgvAuxLin(50) As LinAux
#End Region

    Private Sub frmWBT306_Config_Load(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The steps must run in this order. InitializeComponent must come first, or the control fields
    ''' copied into the arrays, and the captions set below, would still be Nothing.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' frmMain is used through its default instance and is shown, so this child form has a
        ' visible MDI container.
        frmMain.Show()

        ' vamos colocar os combos de acordo com o índice !
        fcmbCondAlarme(1) = Me.cmbAlarme1
        ' Only slots 1 and 2 are filled, so any loop over these arrays must start at 1.
        fcmbCondAlarme(2) = Me.cmbAlarme2

        fUpDowHisterese(1) = Me.nUpDowHisterese1
        fUpDowHisterese(2) = Me.nUpDowHisterese2

        fUpDowTEspera(1) = Me.nUpDowTEspera1
        fUpDowTEspera(2) = Me.nUpDowTEspera2

        fUpDowSetPoint(1) = Me.nUpDowSetPoint1
        fUpDowSetPoint(2) = Me.nUpDowSetPoint2

        ' Carrega os textos.
        sub_UpdateLanguage_frmWBT306_Config()

    End Sub

    ''' <summary>
    ''' Every caption is reassigned on each call. Calling it again after gintLanguage changes
    ''' relabels the form without rebuilding it.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT306_Config()

        ' An exception stops the remaining assignments and is swallowed. Captions set before the
        ' failure show the new text, and later ones keep their previous text.
        Try

            ' lintTemp starts at 0 and is filled by the call below. If the call leaves it
            ' unchanged, neither title branch matches.
            Dim lintTemp As Integer = 0, lstrTempName As String = ""

            'Pega qual equipamento.
            Mod_Comm.Sub_GetIDandNomeEqui(lintTemp, lstrTempName)

            ' Only equipment IDs 19 and 34 set the title. Any other ID leaves Me.Text as it was.
            If lintTemp = 19 Then
                ' The string index is the base plus gintLanguage. For example, if gintLanguage is
                ' 2, the title comes from GetStrings(419).
                Me.Text = GetStrings(417 + gintLanguage)
            ElseIf lintTemp = 34 Then
                Me.Text = GetStrings(647 + gintLanguage)
            End If

            Me.tabEntrada.Text = GetStrings(418 + gintLanguage)

            Me.tabAlarmSaida.Text = GetStrings(419 + gintLanguage)

            Me.tabRetrans.Text = GetStrings(420 + gintLanguage)

            Me.tabLin.Text = GetStrings(421 + gintLanguage)

            Me.tabControle.Text = GetStrings(422 + gintLanguage)

            'Tab Entrada.
            Me.fraInput.Text = GetStrings(424 + gintLanguage)
            Me.lblOffset.Text = GetStrings(425 + gintLanguage)
            Me.lblPontoDecimal.Text = GetStrings(426 + gintLanguage)
            Me.lblIndicMax.Text = GetStrings(427 + gintLanguage)
            Me.lblIndicacaoMin.Text = GetStrings(428 + gintLanguage)

            'Tab Alarmes e saidas.
            Me.gbAlarme1.Text = GetStrings(429 + gintLanguage)
            Me.gbAlarm1Var.Text = GetStrings(430 + gintLanguage)
            Me.lblCondAlarme1.Text = GetStrings(431 + gintLanguage)
            Me.lblHisterese1.Text = GetStrings(432 + gintLanguage)
            Me.lblTempoEspera1.Text = GetStrings(433 + gintLanguage)
            Me.lblSetPoint1.Text = GetStrings(434 + gintLanguage)
            Me.lblAl1Rele.Text = GetStrings(435 + gintLanguage)

            Me.gbAlarme2.Text = GetStrings(436 + gintLanguage)
            Me.gbAlarm2Var.Text = GetStrings(437 + gintLanguage)
            Me.lblCondAlarme2.Text = GetStrings(438 + gintLanguage)
            Me.lblHisterese2.Text = GetStrings(439 + gintLanguage)
            Me.lblTempoEspera2.Text = GetStrings(440 + gintLanguage)
            Me.lblSetPoint2.Text = GetStrings(441 + gintLanguage)
            Me.lblAl2Rele.Text = GetStrings(442 + gintLanguage)

            'Botão fechar.
            Me.cmdfechar.Text = GetStrings(443 + gintLanguage)

            'Retransmissao.
            Me.gbTipoRetransmissao1.Text = GetStrings(444 + gintLanguage)
            Me.gbRetr1Var.Text = GetStrings(445 + gintLanguage)
            Me.lblTRHighXS.Text = GetStrings(446 + gintLanguage)
            Me.lblTRHigh.Text = GetStrings(447 + gintLanguage)

            Me.gbTipoRetransmissao2.Text = GetStrings(448 + gintLanguage)
            Me.gbRetr2Var.Text = GetStrings(449 + gintLanguage)
            Me.lblHighRS.Text = GetStrings(450 + gintLanguage)
            Me.lbllowRS.Text = GetStrings(451 + gintLanguage)

            'Linearização Aba
            Me.dgViewLinRS.Columns(0).HeaderText = GetStrings(452 + gintLanguage)
            Me.dgViewLinXS.Columns(0).HeaderText = GetStrings(453 + gintLanguage)
            Me.gbLinMonit.Text = GetStrings(454 + gintLanguage)

            Me.lblLinCanalXS.Text = GetStrings(455 + gintLanguage)
            Me.lblLinCanalRS.Text = GetStrings(456 + gintLanguage)

            ' Ctrl Aba
            Me.gbCtrlLin.Text = GetStrings(457 + gintLanguage)
            Me.optCtrlLinHabilita.Text = GetStrings(458 + gintLanguage)
            Me.optCtrlLinDesabi.Text = GetStrings(459 + gintLanguage)

            Me.gbFatorMulXS.Text = GetStrings(460 + gintLanguage)
            Me.cmdFatorMulXS.Text = GetStrings(461 + gintLanguage)
            Me.gbFatorMulRS.Text = GetStrings(462 + gintLanguage)
            Me.cmdFatorMulRS.Text = GetStrings(463 + gintLanguage)

            Me.gbLinAnaGrafico.Text = GetStrings(464 + gintLanguage)
            Me.cmdLinAnaGrafico.Text = GetStrings(465 + gintLanguage)

            Me.lblMetaXS.Text = GetStrings(466 + gintLanguage)
            Me.lblFiltroDefasagem.Text = GetStrings(467 + gintLanguage)
            Me.lblErroDefasagem.Text = GetStrings(468 + gintLanguage)

            ' The indices jump from 468 to 634 here, so these captions come from a separate block
            ' of strings.
            Me.gbLimp.Text = GetStrings(634 + gintLanguage)
            Me.lbIntervalo.Text = GetStrings(635 + gintLanguage)
            Me.lbInje.Text = GetStrings(636 + gintLanguage)
            Me.btnLiga.Text = GetStrings(637 + gintLanguage)
            Me.btnDesliga.Text = GetStrings(638 + gintLanguage)

            Me.gbBrixLimp.Text = GetStrings(641 + gintLanguage)
            Me.lbTempDescongelar.Text = GetStrings(642 + gintLanguage)
            Me.lbRele1.Text = GetStrings(643 + gintLanguage)
            Me.lbRele2.Text = GetStrings(644 + gintLanguage)

            ' Indices 635 and 636 are reused from lbIntervalo and lbInje, so these two labels
            ' always show the same text as those.
            Me.lbTempIntervalo.Text = GetStrings(635 + gintLanguage)
            Me.lbTempInj.Text = GetStrings(636 + gintLanguage)
            Me.lbTempDesc.Text = GetStrings(646 + gintLanguage)
            ' Index 645 comes after 646 in this sequence. The order does not matter, because each
            ' assignment is independent.
            Me.gbTempLimpeza.Text = GetStrings(645 + gintLanguage)

        Catch ex As Exception
        End Try

    End Sub

End Class
