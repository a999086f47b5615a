Option Compare Text

''' <summary>
''' Start-up screen: Sub Main shows it over frmMain; it closes itself after a few seconds or on
''' a click. Tools > language re-translates it while it is open.
''' </summary>
Public NotInheritable Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sub_UpdateLanguage_frmSplash()
        tmrSplash.Enabled = True
    End Sub

    Public Sub sub_UpdateLanguage_frmSplash()
        lblDescricao.Text = GetStrings(56 + gintLanguage) ' "Configurador de dispositivos"
        lblVersion.Text = GetStrings(55 + gintLanguage) & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor _
        & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick
        tmrSplash.Enabled = False
        Me.Close()
    End Sub

    Private Sub frmSplash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click, lblTitulo.Click, lblDescricao.Click, lblVersion.Click
        Me.Close()
    End Sub

End Class
