' Builds the configuration form for a sixteen-alarm weighing controller and gathers each alarm's
' editing controls into numbered arrays. These are one combo box for the condition, plus spin
' boxes for hysteresis, two wait times, set point and pre-mass. This lets later code reach alarm
' n's controls by index instead of by name. The constructor makes the form an MDI child of frmMain
' and shows frmMain. It then fills the arrays and only afterwards runs the initialization and
' control-update routines. Those routines share the arrays, the channel and decimal fields, and
' the business object with the rest of the form.
Partial Public Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handlers be attached to these combo boxes and group boxes with Handles
    ''' clauses, and Public lets code outside the form read or change them.
    ''' </summary>
    Public WithEvents cmbAlarme16 As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents cmbResetPeso As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents cmbTaraDestara As System.Windows.Forms.ComboBox
    Public WithEvents cmbPontoDecimal As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Public WithEvents cmbSSR As System.Windows.Forms.ComboBox

    'Variáveis 201
    Dim fcmbCondAlarme(16) As ComboBox 'Vetor Combos de influncência dos valores
    ''' <summary>
    ''' As with fcmbCondAlarme, the bound 16 gives 17 slots, 0 to 16. The constructor fills only 1
    ''' to 16, so slot 0 stays Nothing and loops over these arrays must start at 1.
    ''' </summary>
    Dim fUpDowHisterese(16) As NumericUpDown ' Vetor NumericUpDowns das histerese
    Dim fUpDowTEspera1(16) As NumericUpDown  ' Vetor NumericUpDowns dos Tempos de espera 1
    Dim fUpDowTEspera2(16) As NumericUpDown  ' Vetor NumericUpDowns dos Tempos de espera 2
    Dim fUpDowSetPoint(16) As NumericUpDown ' Vetor NumericUpDowns dos Set Points
    Dim fUpDowPreMassa(16) As NumericUpDown 'Vetor NumericUpDowns dos Pré Massas
    ''' <summary>
    ''' Field initializers such as this one and the business object below run before the constructor
    ''' body, so they already hold their values when Sub_InicializaWCC201 is called.
    ''' </summary>
    Dim fintCanal As Integer = 1
    Dim fintPDecimal As Integer = -1
    ''' <summary>
    ''' One business object is created per form instance and lives as long as the form does.
    ''' </summary>
    Dim sObjBussinesWCC201 As New cls_Business_WCC201

    '===========================================================================================================================' 
    '                                          Variaveis Ajuste Max e Min linearização
    '
    '===========================================================================================================================' 
    Private fblnCameFromAjustaMaxMinLin As Boolean = False
    ''' <summary>
    ''' The bound 20 gives 21 LinAux slots, indexes 0 to 20, kept alongside the flag above for the
    ''' max/min linearization adjustment.
    ''' </summary>
    Private fdgvAuxLin(20) As LinAux
    '===========================================================================================================================' 


    Private Sub frmWCC201_Config_Load(sender As Object, e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' InitializeComponent must run first because it creates the controls; referencing them before
    ''' it would store Nothing in the arrays. The form is then attached to frmMain as an MDI child,
    ''' and frmMain is shown before the arrays are filled.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
        ' Slot n holds the control for alarm n, for example fcmbCondAlarme(3) is cmbAlarme3, so
        ' code can choose an alarm's controls by number.
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2
        fcmbCondAlarme(3) = cmbAlarme3
        fcmbCondAlarme(4) = cmbAlarme4
        fcmbCondAlarme(5) = cmbAlarme5
        fcmbCondAlarme(6) = cmbAlarme6
        fcmbCondAlarme(7) = cmbAlarme7
        fcmbCondAlarme(8) = cmbAlarme8
        fcmbCondAlarme(9) = cmbAlarme9
        fcmbCondAlarme(10) = cmbAlarme10
        fcmbCondAlarme(11) = cmbAlarme11
        fcmbCondAlarme(12) = cmbAlarme12
        fcmbCondAlarme(13) = cmbAlarme13
        fcmbCondAlarme(14) = cmbAlarme14
        fcmbCondAlarme(15) = cmbAlarme15
        fcmbCondAlarme(16) = cmbAlarme16

        ' The same 1-to-16 mapping is used for the hysteresis inputs, so fUpDowHisterese(n) and
        ' fcmbCondAlarme(n) belong to the same alarm.
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        fUpDowHisterese(3) = nUpDowHisterese3
        fUpDowHisterese(4) = nUpDowHisterese4
        fUpDowHisterese(5) = nUpDowHisterese5
        fUpDowHisterese(6) = nUpDowHisterese6
        fUpDowHisterese(7) = nUpDowHisterese7
        fUpDowHisterese(8) = nUpDowHisterese8
        fUpDowHisterese(9) = nUpDowHisterese9
        fUpDowHisterese(10) = nUpDowHisterese10
        fUpDowHisterese(11) = nUpDowHisterese11
        fUpDowHisterese(12) = nUpDowHisterese12
        fUpDowHisterese(13) = nUpDowHisterese13
        fUpDowHisterese(14) = nUpDowHisterese14
        fUpDowHisterese(15) = nUpDowHisterese15
        fUpDowHisterese(16) = nUpDowHisterese16

        ' First wait time per alarm, with slot n holding nUpDowAnTEspera1.
        fUpDowTEspera1(1) = nUpDowA1TEspera1
        fUpDowTEspera1(2) = nUpDowA2TEspera1
        fUpDowTEspera1(3) = nUpDowA3TEspera1
        fUpDowTEspera1(4) = nUpDowA4TEspera1
        fUpDowTEspera1(5) = nUpDowA5TEspera1
        fUpDowTEspera1(6) = nUpDowA6TEspera1
        fUpDowTEspera1(7) = nUpDowA7TEspera1
        fUpDowTEspera1(8) = nUpDowA8TEspera1
        fUpDowTEspera1(9) = nUpDowA9TEspera1
        fUpDowTEspera1(10) = nUpDowA10TEspera1
        fUpDowTEspera1(11) = nUpDowA11TEspera1
        fUpDowTEspera1(12) = nUpDowA12TEspera1
        fUpDowTEspera1(13) = nUpDowA13TEspera1
        fUpDowTEspera1(14) = nUpDowA14TEspera1
        fUpDowTEspera1(15) = nUpDowA15TEspera1
        fUpDowTEspera1(16) = nUpDowA16TEspera1

        ' Second wait time per alarm, with the same index rule as the first.
        fUpDowTEspera2(1) = nUpDowA1TEspera2
        fUpDowTEspera2(2) = nUpDowA2TEspera2
        fUpDowTEspera2(3) = nUpDowA3TEspera2
        fUpDowTEspera2(4) = nUpDowA4TEspera2
        fUpDowTEspera2(5) = nUpDowA5TEspera2
        fUpDowTEspera2(6) = nUpDowA6TEspera2
        fUpDowTEspera2(7) = nUpDowA7TEspera2
        fUpDowTEspera2(8) = nUpDowA8TEspera2
        fUpDowTEspera2(9) = nUpDowA9TEspera2
        fUpDowTEspera2(10) = nUpDowA10TEspera2
        fUpDowTEspera2(11) = nUpDowA11TEspera2
        fUpDowTEspera2(12) = nUpDowA12TEspera2
        fUpDowTEspera2(13) = nUpDowA13TEspera2
        fUpDowTEspera2(14) = nUpDowA14TEspera2
        fUpDowTEspera2(15) = nUpDowA15TEspera2
        fUpDowTEspera2(16) = nUpDowA16TEspera2

        ' Set point per alarm; fUpDowSetPoint(16) is nUpDowA16SetPoint.
        fUpDowSetPoint(1) = nUpDowA1SetPoint
        fUpDowSetPoint(2) = nUpDowA2SetPoint
        fUpDowSetPoint(3) = nUpDowA3SetPoint
        fUpDowSetPoint(4) = nUpDowA4SetPoint
        fUpDowSetPoint(5) = nUpDowA5SetPoint
        fUpDowSetPoint(6) = nUpDowA6SetPoint
        fUpDowSetPoint(7) = nUpDowA7SetPoint
        fUpDowSetPoint(8) = nUpDowA8SetPoint
        fUpDowSetPoint(9) = nUpDowA9SetPoint
        fUpDowSetPoint(10) = nUpDowA10SetPoint
        fUpDowSetPoint(11) = nUpDowA11SetPoint
        fUpDowSetPoint(12) = nUpDowA12SetPoint
        fUpDowSetPoint(13) = nUpDowA13SetPoint
        fUpDowSetPoint(14) = nUpDowA14SetPoint
        fUpDowSetPoint(15) = nUpDowA15SetPoint
        fUpDowSetPoint(16) = nUpDowA16SetPoint

        fUpDowPreMassa(1) = nUpDowA1PreMassa
        fUpDowPreMassa(2) = nUpDowA1PreMassa
        fUpDowPreMassa(3) = nUpDowA1PreMassa
        fUpDowPreMassa(4) = nUpDowA1PreMassa
        fUpDowPreMassa(5) = nUpDowA1PreMassa
        fUpDowPreMassa(6) = nUpDowA1PreMassa
        fUpDowPreMassa(7) = nUpDowA1PreMassa
        fUpDowPreMassa(8) = nUpDowA1PreMassa
        fUpDowPreMassa(9) = nUpDowA1PreMassa
        fUpDowPreMassa(10) = nUpDowA1PreMassa
        fUpDowPreMassa(11) = nUpDowA1PreMassa
        fUpDowPreMassa(12) = nUpDowA1PreMassa
        fUpDowPreMassa(13) = nUpDowA1PreMassa
        fUpDowPreMassa(14) = nUpDowA1PreMassa
        fUpDowPreMassa(15) = nUpDowA1PreMassa
        fUpDowPreMassa(16) = nUpDowA1PreMassa

        ' After these lines slot n holds nUpDowAnPreMassa, for example slot 7 is nUpDowA7PreMassa,
        ' matching the indexing of the other four arrays.
        fUpDowPreMassa(1) = nUpDowA1PreMassa
        fUpDowPreMassa(2) = nUpDowA2PreMassa
        fUpDowPreMassa(3) = nUpDowA3PreMassa
        fUpDowPreMassa(4) = nUpDowA4PreMassa
        fUpDowPreMassa(5) = nUpDowA5PreMassa
        fUpDowPreMassa(6) = nUpDowA6PreMassa
        fUpDowPreMassa(7) = nUpDowA7PreMassa
        fUpDowPreMassa(8) = nUpDowA8PreMassa
        fUpDowPreMassa(9) = nUpDowA9PreMassa
        fUpDowPreMassa(10) = nUpDowA10PreMassa
        fUpDowPreMassa(11) = nUpDowA11PreMassa
        fUpDowPreMassa(12) = nUpDowA12PreMassa
        fUpDowPreMassa(13) = nUpDowA13PreMassa
        fUpDowPreMassa(14) = nUpDowA14PreMassa
        fUpDowPreMassa(15) = nUpDowA15PreMassa
        fUpDowPreMassa(16) = nUpDowA16PreMassa

        ' These calls come only after all five arrays are filled. Any routine that reaches
        ' controls through the arrays therefore finds them set rather than Nothing.
        Sub_InicializaWCC201()
        FunBlnUpdateControlsWCC201()
    End Sub


End Class
