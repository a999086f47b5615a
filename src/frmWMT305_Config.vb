' Declares the fields of a Windows Forms dialog. Its text boxes, labels and buttons come in
' parallel sets, one for an RF1 channel and one suffixed RF2. It also holds public Double arrays
' and Nevron chart, series and legend references kept per channel. Each array and chart field
' starts as Nothing, so it must be assigned before use.
Imports Nevron.Chart

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class attach to these controls' events, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtCoef_b_Def As System.Windows.Forms.TextBox
    Friend WithEvents lblCoef_C As System.Windows.Forms.Label
    Friend WithEvents btnAjusteAtenuacao As System.Windows.Forms.Button
    Friend WithEvents lblEquacao_ATEN As System.Windows.Forms.Label
    Friend WithEvents lblcoef_e_Aten As System.Windows.Forms.Label
    Friend WithEvents txtCoef_d_Aten As System.Windows.Forms.TextBox
    Friend WithEvents lblcoef_d_Aten As System.Windows.Forms.Label
    Friend WithEvents txtCoef_a_Aten As System.Windows.Forms.TextBox
    Friend WithEvents lblcoef_a_Aten As System.Windows.Forms.Label
    Friend WithEvents txtCoef_e_Aten As System.Windows.Forms.TextBox
    Friend WithEvents lblCoef_C_Aten As System.Windows.Forms.Label
    Friend WithEvents txtCoef_b_Aten As System.Windows.Forms.TextBox
    Friend WithEvents lblCoef_B_Aten As System.Windows.Forms.Label
    Friend WithEvents txtCoef_c_Aten As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The RF2 controls mirror the RF1 set above, but many of their labels keep generic numbered
    ''' names, so match them by their paired text box rather than by name.
    ''' </summary>
    Friend WithEvents btnAjusteAtenuacao_RF2 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_d_Aten_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_a_Aten_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_e_Aten_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_b_Aten_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_c_Aten_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents btnAjusteDefasagem_RF2 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_d_Def_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_a_Def_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_e_Def_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_c_Def_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoef_b_Def_RF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are grid columns rather than standalone controls, so they only show data once added to
    ''' a DataGridView's Columns collection.
    ''' </summary>
    Friend WithEvents colPontoDefRf1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDefaRF1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBrixDefaRF1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents trbRetValWMT As System.Windows.Forms.TrackBar
    Friend WithEvents gbSimSaidaRetrans1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRetVal As System.Windows.Forms.Button
    Friend WithEvents lblRetValWMT As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents optSimRetDesa As System.Windows.Forms.RadioButton
    Friend WithEvents optSimRetHab As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This label is a DevExpress control, so the form depends on DevExpress.XtraEditors as well as
    ''' Windows Forms and Nevron.
    ''' </summary>
    Friend WithEvents lblSimRetrans As DevExpress.XtraEditors.LabelControl
    Friend WithEvents picSLigaDatalogger As System.Windows.Forms.PictureBox
    Friend WithEvents picSatusFifo As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusAutoLimpante As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusSimRet As System.Windows.Forms.PictureBox
    Friend WithEvents lblNaoBiunivoca_DEF_RF1 As System.Windows.Forms.Label

    ' Arrays para usarmos em retas
    ' Curva de Defasagem
    Const nValuesCount As Integer = 8
    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing and must be allocated before
    ''' indexing. nValuesCount is a Private compile-time constant of 8, but nothing here ties the
    ''' arrays' lengths to it.
    ''' </summary>
    Public fbrix_Aten() As Double
    Public fbrix_fase() As Double
    Public ffase() As Double
    ' Curva de Atenuação
    Public fAten() As Double
    'Regressão Linear
    Public fbrix_atenEstimado() As Double
    ''' <summary>
    ''' Being Public, any code holding a reference to the form can read, replace or resize these
    ''' arrays.
    ''' </summary>
    Public fbrix_faseEstimado() As Double
    ' Arrays para usarmos em retas
    ' Curva de Defasagem
    Const nValuesCount_RF2 As Integer = 8
    ''' <summary>
    ''' This RF2 set is separate from the RF1 arrays, so changing one channel's data never touches
    ''' the other. nValuesCount_RF2 is also 8.
    ''' </summary>
    Public fbrix_Aten_RF2() As Double
    Public fbrix_fase_RF2() As Double
    Public ffase_RF2() As Double
    ' Curva de Atenuação
    Public fAten_RF2() As Double
    'Regressão Linear
    Public fbrix_atenEstimado_RF2() As Double
    Public fbrix_faseEstimado_RF2() As Double
    ' Empilha Fases
    Private Chart_Defasagem As NChart
    Private Chart_Atenuacao As NChart
    Private Point_Defasagem As Nevron.Chart.NPointSeries
    Private Point_Atenuacao As Nevron.Chart.NPointSeries
    Private line_Defasagem As NSmoothLineSeries
    Private line_Atenuacao As NSmoothLineSeries
    Private m_Legend_Defasagem As NLegend
    Private m_Legend_Atenuacao As NLegend
    ' Fim Empilha Fases

    ' Empilha Fases RF2
    Private Chart_Defasagem_RF2 As NChart
    Private Chart_Atenuacao_RF2 As NChart
    Private Point_Defasagem_RF2 As Nevron.Chart.NPointSeries
    Private Point_Atenuacao_RF2 As Nevron.Chart.NPointSeries
    Private line_Defasagem_RF2 As NSmoothLineSeries
    Private line_Atenuacao_RF2 As NSmoothLineSeries
    Private m_Legend_Defasagem_RF2 As NLegend
    Private m_Legend_Atenuacao_RF2 As NLegend
    ' Fim Empilha Fases

    Private series As NSeries
    Private series_Aten_RF2 As NSeries
    Private series_Def_RF2 As NSeries
End Class
