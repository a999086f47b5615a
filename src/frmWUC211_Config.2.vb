Imports System.Windows
Imports System.IO.Ports
Imports Garravel.Key_test


Imports DevExpress.Utils.Serializing
Imports DevExpress.Utils
Imports System.Resources
Imports DevExpress.XtraEditors


Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

#Region "Variáveis Globais"

#Region "Variáveis"

    ''' <summary>
    ''' A VB bound of 2 gives indices 0 to 2, so each array has three slots.
    ''' </summary>
    Dim fcmbCondAlarme(2) As ComboBox
    Dim fUpDowHisterese(2) As NumericUpDown
    Dim fUpDowTEspera(2) As NumericUpDown
    Dim fUpDowSetPoint(2) As NumericUpDown
    Dim fintCanal As Integer = 1         'Variável que guarda o canal que está sendo mostrado na janela
    Dim fintPDecimal As Integer = -1   'Reflete qual ponto decimal está selecionado para o canal corrente
    ''' <summary>
    ''' Each form instance creates its own business object when fields initialize, before the
    ''' constructor body runs.
    ''' </summary>
    Dim sObjBussinesWUC211 As New cls_Business_WUC211

    Dim fblnCameFromAjustaMaxMinLin As Boolean = False

    ''' <summary>
    ''' The explicit bounds 0 To 20 give 21 entries.
    ''' </summary>
    Private fdgvAuxLin() As LinAux = New LinAux(0 To 20) {}

#End Region

#End Region

#Region "FORM_LOAD"
    ''' <summary>
    ''' Evento de inicialização do formulário
    ''' </summary>
    Private Sub frmWUC211_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
#End Region

    ''' <summary>
    ''' Controls must exist before they are stored in the alarm arrays below, so InitializeComponent
    ''' has to run first; otherwise the arrays would hold Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Setting MdiParent makes this screen open inside the main window; Windows Forms throws if
        ' frmMain is not an MDI container.
        MdiParent = My.Forms.frmMain
        ' The main window is shown so the child form has a visible parent to appear in.
        My.Forms.frmMain.Show()
        ' Only slot 1 is filled here; the arrays are indexed by alarm number, so slot 0 is not
        ' used by this code.
        fcmbCondAlarme(1) = cmbAlarme1
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowTEspera(1) = nUpDowA1TEspera1
        fUpDowSetPoint(1) = nUpDowSetPoint1
        ' Initialization runs before FunBlnUpdateControlsWUC211 so the control update works on the
        ' values it sets up.
        Sub_InicializaWUC211()
        FunBlnUpdateControlsWUC211()
    End Sub

End Class
