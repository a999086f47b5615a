Option Compare Text

''' <summary>
''' Help > web site: an MDI child of frmMain that shows the maker's page. The address box
''' navigates on Enter; closing the window gives the menu item and the toolbar button back.
''' </summary>
Public Class frmWebBrowser

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.MdiParent = frmMain
    End Sub

    Private Sub Strip_txtURL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Strip_txtURL.KeyDown
        If e.KeyCode = Keys.Enter Then
            WebBrowser1.Navigate(Strip_txtURL.Text)
        End If
    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        Strip_txtURL.Text = e.Url.ToString
    End Sub

    Private Sub frmWebBrowser_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuWebBrowser, Nothing, True, False, frmMain._tbToolBar_Web, Nothing, True, False)
    End Sub

End Class
