' Shows two gauge widgets on a child window of frmMain and can toggle an online flag.
' FunBlnWUC401_Meter reads the EAI3 and EAI2 values for the current equipment from the Trab.mdb
' database and sets one needle on each gauge. cmdLiga flips bit 256 of the global
' gintOnLineStatus, and `Option Compare Text` makes its button-text check ignore case.
Option Compare Text

Public Class frmWUC401_MonitPot


    Private Sub frmWUC401_MonitPot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
    Public Sub New()

        ' Essa chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Function FunBlnWUC401_Meter() As Boolean

        Dim Meter As Integer = 0
        Dim MeterTable As String = ""
        Dim strCommand As String
        Dim sngTmp As Single
        Dim needle As GraphicsServer.GSNet.Widgets.NeedleBase
        Dim meterWidget As GraphicsServer.GSNet.Widgets.Meter

        ' The result is True unless the Try block throws, so a failure after the Iac needle is set
        ' leaves that needle updated and the Vac needle unchanged.
        FunBlnWUC401_Meter = True

        Try
            Call Sub_GetIDandNomeEqui(Meter, MeterTable)
            meterWidget = VbWidgetIac.Widget.DeviceList.GetDevice(0)
            needle = meterWidget.NeedleList.Item(0)
            ' The table name comes from Sub_GetIDandNomeEqui, so a MeterTable of X queries
            ' [X_Modbus]; EAI3 drives the Iac gauge and EAI2 below drives Vac.
            strCommand = "SELECT * FROM [" & MeterTable & "_Modbus] WHERE Mnemonico = " + "'EAI3' ;"
            sngTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            If sngTmp = -1 Then sngTmp = 0 ' -1 indica valor inválido

            needle.Value = sngTmp

            meterWidget = VbWidgetVac.Widget.DeviceList.GetDevice(0)
            needle = meterWidget.NeedleList.Item(0)
            strCommand = "SELECT * FROM [" & MeterTable & "_Modbus] WHERE Mnemonico = " + "'EAI2' ;"
            sngTmp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            If sngTmp = -1 Then sngTmp = 0 ' -1 indica valor inválido

            needle.Value = sngTmp

            Me.Refresh()
        Catch ex As Exception
            FunBlnWUC401_Meter = False
        End Try
    End Function

    Private Sub cmdLiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLiga.Click

        Dim Meter As Integer = 0
        Dim MeterTable As String = ""

        Call Sub_GetIDandNomeEqui(Meter, MeterTable)
        ' Text equal to string 152 means the off state, so this branch turns it on and disables
        ' Close while online.
        If cmdLiga.Text = GetStrings(152 + gintLanguage) Then 'liga
            cmdLiga.Text = GetStrings(127 + gintLanguage)
            frmMain.stBarLblOnOff.Text = GetStrings(159 + gintLanguage)
            cmdClose.Enabled = False

            ' Or sets only bit 256, so a status of 3 becomes 259, and the And Not in the other
            ' branch turns it back into 3.
            gintOnLineStatus = gintOnLineStatus Or 256

        Else
            cmdLiga.Text = GetStrings(152 + gintLanguage)
            frmMain.stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
            cmdClose.Enabled = True

            gintOnLineStatus = gintOnLineStatus And Not (256)

        End If


    End Sub

    Private Sub VbWidgetIac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetIac.Load

    End Sub
    Sub Sub_AjustaEscalaMeter()
    End Sub

    Private Sub cmdConfigEscala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfigEscala.Click
        frmWUC401_AjustEscalaMeter.Show()
    End Sub
End Class
