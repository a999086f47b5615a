' Shows two analog meters for the selected equipment and lets the user switch its online
' monitoring on or off. FunBlnWUC401_Meter reads two Modbus values from the work database into the
' needles of the two meter widgets. cmdLiga toggles one bit of the shared gintOnLineStatus flag
' and updates the main status bar. Option Compare Text makes string comparisons case-insensitive,
' which affects the button-caption check in cmdLiga_Click.
Option Compare Text

Imports GraphicsServer.GSNet.Widgets

Public Class frmWUC401_MonitPot

#Region "Declaração de Variáveis"

#End Region

#Region "Funcao privada"

    Private Sub frmWUC401_MonitPot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#End Region

#Region "Public"
    '----------------------------------------------------------------------------
    ' Objetivo         :  Construtor da classe
    '----------------------------------------------------------------------------
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' The form is made an MDI child of frmMain, so the main form is shown to host it.
        frmMain.Show()
    End Sub

    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False on any exception. By then the first needle may already hold its new value
    ''' while the second keeps its old one.
    ''' </summary>
    Function FunBlnWUC401_Meter() As Boolean
        ' Definição de variáveis
        Dim lngID_Equi As Integer = 0
        Dim strNome_Equi As String = ""

        ' Inicialização
        FunBlnWUC401_Meter = True

        Try
            '# Rotinas
            Mod_Comm.Sub_GetIDandNomeEqui(lngID_Equi, strNome_Equi)

            Dim lmyMeter As Meter = VbWidgetIac.Widget.DeviceList.GetDevice(0)
            Dim lNeedle0 As NeedleBase = lmyMeter.NeedleList(0)
            Dim lSng_valor As Single
            ' The table name is built from the equipment name, so a name "X" gives the table
            ' [X_Modbus].
            Dim lStr_String As String = "SELECT * FROM [" & strNome_Equi & "_Modbus] WHERE Mnemonico = 'EAI3' ;"
            lSng_valor = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lStr_String, "Mnemonico")
            ' A -1 result from the lookup is shown as zero on the needle.
            If lSng_valor = -1 Then lSng_valor = 0
            lNeedle0.Value = lSng_valor

            Dim lmyMeter2 As Meter = VbWidgetVac.Widget.DeviceList.GetDevice(0)
            Dim lNeedle2 As NeedleBase = lmyMeter2.NeedleList(0)
            lStr_String = "SELECT * FROM [" & strNome_Equi & "_Modbus] WHERE Mnemonico = 'EAI2' ;"
            lSng_valor = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lStr_String, "Mnemonico")
            If lSng_valor = -1 Then lSng_valor = 0
            lNeedle2.Value = lSng_valor

            Me.Refresh()

        Catch ex As Exception
            FunBlnWUC401_Meter = False
        End Try

    End Function

    Private Sub cmdLiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLiga.Click
        Dim lngID_Equipamento As Integer = 0
        Dim strNome_Equipamento As String = ""

        'Obtendo o ID e nome do equipamento selecionado
        Call Sub_GetIDandNomeEqui(lngID_Equipamento, strNome_Equipamento)

        ' The button caption holds the toggle state. If it matches the string at 152 plus the
        ' language offset, the form goes online.
        If cmdLiga.Text = GetStrings(152 + gintLanguage) Then
            cmdLiga.Text = GetStrings(127 + gintLanguage)
            frmMain.stBarLblOnOff.Text = GetStrings(159 + gintLanguage)
            ' Closing stays disabled while the form is online.
            cmdClose.Enabled = False
            ' 2 ^ 8 is 256, so a status of 3 becomes 259. The Else branch clears only that bit,
            ' turning 259 back into 3.
            gintOnLineStatus = gintOnLineStatus Or (2 ^ 8)
        Else
            cmdLiga.Text = GetStrings(152 + gintLanguage)
            frmMain.stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
            cmdClose.Enabled = True

            gintOnLineStatus = gintOnLineStatus And Not (2 ^ 8)
        End If


    End Sub

#End Region

    Private Sub VbWidgetIac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetIac.Load

    End Sub

    Public Sub Sub_AjustaEscalaMeter()


    End Sub

    Private Sub cmdConfigEscala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfigEscala.Click
        ' Opens the scale adjustment form without waiting for it to close.
        frmWUC401_AjustEscalaMeter.Show()
    End Sub
End Class
