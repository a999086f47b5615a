Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    Private Sub frmWBT306_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ' fcmbCondAlarme: combos p/ definir a condição de alárme de repouso de um canal: 1 e 2

    ' Indica qual dos 2 canais está sendo utilizado 
    ' canal 1 ou canal 2
    ' Define a qual casa decimal se refere a precisão vertical

    ' Array onde eu armazeno os dados do datagrid LIN_RS

    ''' <summary>
    ''' The arrays can only be filled after InitializeComponent, because the designer fields stay
    ''' Nothing until it creates the controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' frmMain is the Visual Basic default form instance, so this form becomes an MDI child of
        ' that one shared main window. Showing the parent makes sure the container is visible when
        ' this child opens.
        frmMain.Show()

        ' PEGANDO VARIÁVEL CONTROLADORA INTERNA
        fcmbCondAlarme(1) = cmbAlarme1
        ' Every slot for both channels must be set here. A slot left out stays Nothing, and a
        ' later lookup by channel number would then throw a null reference error.
        fcmbCondAlarme(2) = cmbAlarme2
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        fUpDowTEspera(1) = nUpDowTEspera1
        fUpDowTEspera(2) = nUpDowTEspera2
        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2

        ' PEGANDO O COMPONENTE DO GROUPBOX PARA DEIXAR COM AS LINGUAS
        Call sub_UpdateLanguage_frmWBT306_Config()

    End Sub

End Class
