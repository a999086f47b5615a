Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports System.Data.OleDb
Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Order matters here: InitializeComponent must create the controls before MdiParent, Initialize
  ''' or the captions touch them.
  ''' </summary>
  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    '
    Me.MdiParent = frmMain
    ' The form becomes an MDI child of frmMain, and frmMain is shown before Initialize runs.
    frmMain.Show()
    Initialize()
    ' "HH" is the 24-hour clock, so 15:05:09 shows as 15:05:09. Both labels start at the same
    ' moment.
    lblTimeInicial.Text = Format(System.DateTime.Now, "HH:mm:ss")
    lblTimeFinal.Text = Format(System.DateTime.Now, "HH:mm:ss")

    ' initialize the data cursor tool
    m_DataCursorTool = New NDataCursorTool()

    ' initialize data zoom tool
    m_DataZoomTool = New NDataZoomTool()

    ' This runs last in the constructor so the language captions replace the designer text after
    ' InitializeComponent has created the controls.
    Call sub_UpdateLanguage_frmWBT306_Chart()

  End Sub
  Public Sub sub_UpdateLanguage_frmWBT306_Chart()
    ' Every caption below runs inside one Try with an empty Catch. If one control or string lookup
    ' throws, the rest are skipped without notice and keep their designer text.
    Try 'esta rotina corrige o erro ao abrir, pois não tem esta label

    ' Each caption comes from GetStrings at a fixed base id plus the gintLanguage offset. With an
    ' offset of 2, this line reads id 574.
    optMinutos.Text = GetStrings(572 + gintLanguage) 'controlo de linguagens

    optHoras.Text = GetStrings(573 + gintLanguage) 'controlo de linguagens

    optDias.Text = GetStrings(574 + gintLanguage) 'controlo de linguagens

    lblEixoX.Text = GetStrings(575 + gintLanguage) 'controlo de linguagens

    lblEixoY.Text = GetStrings(576 + gintLanguage) 'controlo de linguagens

    cmdSaveChart.Text = GetStrings(577 + gintLanguage) 'controlo de linguagens

    cmdImprimir.Text = GetStrings(578 + gintLanguage) 'controlo de linguagens

    lblDuracao.Text = GetStrings(579 + gintLanguage) 'controlo de linguagens

    cmdIniciar.Text = GetStrings(580 + gintLanguage) 'controlo de linguagens

    cmdParar.Text = GetStrings(581 + gintLanguage) 'controlo de linguagens

    cmdHistorico.Text = GetStrings(582 + gintLanguage) 'controlo de linguagens

    gbPenas.Text = GetStrings(583 + gintLanguage) 'controlo de linguagens

    chkCanalXS.Text = GetStrings(584 + gintLanguage) 'controlo de linguagens

    chkCanalRS.Text = GetStrings(585 + gintLanguage) 'controlo de linguagens

    chkCanalXSLin.Text = GetStrings(586 + gintLanguage) 'controlo de linguagens

    chkRSLin.Text = GetStrings(587 + gintLanguage) 'controlo de linguagens

    chkMeta.Text = GetStrings(588 + gintLanguage) 'controlo de linguagens

    chkCanalCorrente.Text = GetStrings(589 + gintLanguage) 'controlo de linguagens

    ' The ids are not one continuous block: 590 is skipped here, and the timing captions further
    ' down use 635, 636 and 646.
    chkTAMB.Text = GetStrings(591 + gintLanguage) 'controlo de linguagens

    lblEixoXPen.Text = GetStrings(592 + gintLanguage) 'controlo de linguagens

    gbTools.Text = GetStrings(593 + gintLanguage) 'controlo de linguagens

    chkShowScale.Text = GetStrings(594 + gintLanguage) 'controlo de linguagens

    ResetAxesButton.Text = GetStrings(595 + gintLanguage) 'controlo de linguagens

    lblInteratividade.Text = GetStrings(596 + gintLanguage) 'controlo de linguagens

    lblSelecPen.Text = GetStrings(597 + gintLanguage) 'controlo de linguagens

    lblModoEixoHoriz.Text = GetStrings(598 + gintLanguage) 'controlo de linguagens

    lblModoEixoVert.Text = GetStrings(599 + gintLanguage) 'controlo de linguagens

    gbSyncMouseEvent.Text = GetStrings(600 + gintLanguage) 'controlo de linguagens

    lbTempIntervalo.Text = GetStrings(635 + gintLanguage)

    lbTempInj.Text = GetStrings(636 + gintLanguage)

    lbTempDesc.Text = GetStrings(646 + gintLanguage)

    Catch ex As Exception
    End Try
  End Sub
End Class
