' Builds a configuration form for WMT305-family equipment. The constructor attaches the form to
' the main MDI window and maps the designer's paired alarm controls into 1-based arrays. It then
' loads four charts and localizes the captions. Captions come from a string table indexed by a
' fixed base number plus gintLanguage, and the window title is picked from the equipment type
' code. Linearization points are kept as input/output pairs in a fixed-size array.
Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

#Region "Funcoes"

    Private Sub frmWMT305_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


#End Region

    Public Sub sub_UpdateLanguage_frmWMT305_Config()
        Try
            Dim wintCodTipoEqui As Integer = 0
            Dim wstrNomeEqui As String = ""
            ' The equipment type code comes back through the ByRef argument and alone decides the
            ' window title below.
            Sub_GetIDandNomeEqui(wintCodTipoEqui, wstrNomeEqui)

            ' Codes 36 and 38 give the WMT305 title, 37 and 39 give WMT306, and 42 gives WMT506.
            ' Any other code leaves the designer's title as it is.
            If wintCodTipoEqui = 36 Or wintCodTipoEqui = 38 Or wintCodTipoEqui = 41 Then 'WMT305_485 ou WMT305_232
                Me.Text = "Configuração WMT305"
            End If

            If wintCodTipoEqui = 37 Or wintCodTipoEqui = 39 Or wintCodTipoEqui = 41 Then 'WMT306_485 ou WMT306_232
                Me.Text = "Configuração WMT306"
            End If

            If wintCodTipoEqui = 41 Then 'WMT505_485
                Me.Text = "Configuração WMT505"
            End If

            If wintCodTipoEqui = 42 Then 'WMT506_485
                Me.Text = "Configuração WMT506"
            End If

            ''TabPages
            tabAlarmSaida.Text = GetStrings(419 + gintLanguage)
            tabRetrans.Text = GetStrings(420 + gintLanguage)
            tabCalibration.Text = GetStrings(421 + gintLanguage)

            'Labels
            gbAlarme1.Text = GetStrings(429 + gintLanguage) 'gbAlarme1
            ' Each caption index is a fixed base plus gintLanguage, so one language setting moves
            ' every lookup by the same offset. For example, gintLanguage 0 reads entry 431 here.
            lblCondAlarme1.Text = GetStrings(431 + gintLanguage) 'lblCondAlarme1
            lblHisterese1.Text = GetStrings(432 + gintLanguage) 'lblHisterese1
            lblTempoEspera1.Text = GetStrings(433 + gintLanguage) 'lblTempoEspera1
            lblSetPoint1.Text = GetStrings(434 + gintLanguage) 'lblSetPoint1
            lblAl1Rele.Text = GetStrings(435 + gintLanguage) 'lblAl1Rele
            gbAlarme2.Text = GetStrings(436 + gintLanguage) 'gbAlarme2
            lblCondAlarme2.Text = GetStrings(438 + gintLanguage) 'lblCondAlarme2
            lblHisterese2.Text = GetStrings(439 + gintLanguage) 'lblHisterese2
            lblTempoEspera2.Text = GetStrings(440 + gintLanguage) 'lblTempoEspera2
            lblSetPoint2.Text = GetStrings(441 + gintLanguage) 'lblSetPoint2
            lblAl2Rele.Text = GetStrings(442 + gintLanguage) 'lblAl2Rele
            cmdfechar_DEF.Text = GetStrings(443 + gintLanguage) 'cmdfechar_DEF
            gbTipoRetransmissao1.Text = GetStrings(444 + gintLanguage) 'gbTipoRetransmissao1
            lblTRHighXS.Text = GetStrings(446 + gintLanguage) 'lblTRHighXS
            lblTRHigh.Text = GetStrings(447 + gintLanguage) 'lblTRHigh

            'Controle Linearização
            gbCtrlLin.Text = GetStrings(457 + gintLanguage) 'gbCtrlLin
            optCtrlLinHabilita.Text = GetStrings(458 + gintLanguage) 'optCtrlLinHabilita
            optCtrlLinDesabi.Text = GetStrings(459 + gintLanguage) 'optCtrlLinDesabi


        Catch ex As Exception
            ' A failed lookup is only traced and then swallowed. Captions after the failing line
            ' keep their designer text, and the constructor still goes on.
            System.Diagnostics.Trace.WriteLine("sub_UpdateLanguage_frmWMT305_Config: " & ex.ToString())

        End Try
    End Sub

#Region "Controles do WMT305"
    ''' <summary>
    ''' Each array is declared with upper bound 2, so it holds indexes 0 to 2. Only 1 and 2 are
    ''' filled, so the index matches alarm number 1 or 2.
    ''' </summary>
    Private fcmbCondAlarme(2) As ComboBox
    Private fUpDowHisterese(2) As NumericUpDown
    Private fUpDowTEsperaAL1(2) As NumericUpDown
    Private fUpDowTEsperaAL2(2) As NumericUpDown
    Private fUpDowSetPoint(2) As NumericUpDown
    Private fintCanal As Integer = 1
    Private fintPDecimal As Integer = -1

#End Region

#Region "Variaveis Privadas"
    Private fblnCameFromAjustaMaxMinLin As Boolean = False


#End Region

#Region "Tratamento de Linearização"

    ''' <summary>
    ''' The upper bound of 50 gives 51 slots, each holding one input value and its linearized
    ''' output.
    ''' </summary>
    Private fdgvAuxLin(50) As LinAux

    Public Structure LinAux
        Public sintLinIn As Single
        Public sintLinOut As Single
    End Structure

#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'ADICIONADO MDI
        Me.MdiParent = frmMain 'frmMain é o formulário principal

        'ADICIONADO MDI
        frmMain.Show()

        ' This mapping must come after InitializeComponent, because before that call the designer
        ' controls are still Nothing.
        fcmbCondAlarme(1) = Me.cmbAlarme1
        fcmbCondAlarme(2) = Me.cmbAlarme2

        fUpDowHisterese(1) = Me.nUpDowHisterese1
        fUpDowHisterese(2) = Me.nUpDowHisterese2

        fUpDowTEsperaAL1(1) = Me.nUDAl1T1
        fUpDowTEsperaAL1(2) = Me.nUDAl1T2

        fUpDowTEsperaAL2(1) = Me.nUDAl2T1
        fUpDowTEsperaAL2(2) = Me.nUDAl2T2

        fUpDowSetPoint(1) = Me.nUpDowSetPoint1
        fUpDowSetPoint(2) = Me.nUpDowSetPoint2


        LoadChartDefasagem()
        LoadChartAtenuacao()

        LoadChartDefasagem_RF2()
        LoadChartAtenuacao_RF2()

        ' Captions are set last, once every control they write to has been created.
        sub_UpdateLanguage_frmWMT305_Config()

        'Qde de pacotes para 65000
        nUD_QtdePacotes.Maximum = 65000

    End Sub

End Class
