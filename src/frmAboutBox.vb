' Fills the About box, an MDI child of frmMain, entirely from the constructor: it shows the
' parent, makes the beta and build labels visible, then writes localized text. Each localized
' string comes from GetStrings, using a fixed base index plus gintLanguage, so the active language
' selects the variant. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Public NotInheritable Class frmAboutBox
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain
        frmMain.Show()
        Call sub_InicializaFrmAboutBox()
        Call sub_UpdateLanguage_frmAbout()
    End Sub
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Sub sub_InicializaFrmAboutBox()

        ' Initialize all of the text displayed on the About Box.

        'Application title
        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If


        '////// - LOAD ABOUT - //////
        Dim c As Boolean
        c = 1
        '--------------------------------
        lblBETA.Visible = True  'TRUE
        lblBuild.Visible = True  'TRUE
    End Sub

    Sub sub_UpdateLanguage_frmAbout()

        ' This version text is replaced further down by the same localized prefix followed by
        ' Major.Minor.Build.Revision read from the assembly.
        lblVersion.Text = GetStrings(55 + gintLanguage) ' "Versao"
        lblDescricao.Text = GetStrings(56 + gintLanguage) ' "Configurador de dispositivos Fenbenix"
        Dim c As Boolean
        c = 1
        '--------------------------------

        lblVersion.Text = GetStrings(55 + gintLanguage) & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor _
        & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

        ' The build label is fixed text and does not follow the assembly version.
        lblBuild.Text = "BUILD: 090926"
        ' The window caption is localized the same way, base index 399 plus gintLanguage.
        Me.Text = GetStrings(399 + gintLanguage) '"Sobre o Configurador"
    End Sub


    Private Sub TextBoxDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub lblVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lblDescricao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
