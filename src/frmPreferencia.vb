''' <summary>
''' Preferences window for two global settings. The checkbox writes the file-generation flag the
''' moment it changes, while the numeric adjustment reaches its global only when the exit button is
''' pressed. Load copies both globals into the controls, and the constructor makes the form a child
''' of frmMain and sets its captions.
''' </summary>
Public Class frmPreferencia
    Private Sub chkGeraArquivo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGeraArquivo.CheckedChanged
        If chkGeraArquivo.Checked = True Then
            gblnGeraArqCaliDM = True
        Else
            gblnGeraArqCaliDM = False
        End If

    End Sub

    Private Sub cmdSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSair.Click
        gintAjusteTCPWED701 = nUDAjusteTCPWED701.Value
        Me.Close()
    End Sub

    Private Sub frmPreferencia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If gblnGeraArqCaliDM = True Then
            chkGeraArquivo.Checked = True
        Else
            chkGeraArquivo.Checked = False
        End If
        nUDAjusteTCPWED701.Value = gintAjusteTCPWED701
    End Sub
    Public Sub Sub_UpdateLanguage_frmPreferencia()
        ' Each caption's index is offset by gintLanguage to pick the text for the current
        ' language.
        Me.Text = GetStrings(297 + gintLanguage)
        Me.tabCalibracao.Text = GetStrings(236 + gintLanguage)
        Me.gbCalibracao.Text = GetStrings(298 + gintLanguage)
        Me.chkGeraArquivo.Text = GetStrings(299 + gintLanguage)
        Me.cmdSair.Text = GetStrings(9 + gintLanguage)


    End Sub
    Public Sub New()

        ' Essa chamada é requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()
        Sub_UpdateLanguage_frmPreferencia()
    End Sub


End Class
