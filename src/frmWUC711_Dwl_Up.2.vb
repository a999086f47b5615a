''' <summary>
''' The form queues asynchronous device commands by appending entries to the shared gAsyncCmmdSend
''' array, each with a byte buffer, a 1000 timeout and a command index. On load it shows the
''' communication status decoded from bits of gtypCmdLook.intStatus, then queues a parameter-read
''' command (index 152). The download and upload buttons queue the same six-byte frame under indexes
''' 86 and 87. The constructor attaches the form to frmMain as an MDI child and sets every caption
''' from language-offset string indexes.
''' </summary>
Public Class frmWUC711_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngCmmdCtr As Int64
        Dim strCmmdSend As String

        'Se estiver offline, não executa a função
        If (gintOnLineStatus And 1) = 0 Then
            Exit Sub
        End If
        ' UBound plus one, then ReDim Preserve, grows the array by one slot and keeps entries
        ' already queued. If the bounds are 0..3, the new command goes to slot 4.
        lngCmmdCtr = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngCmmdCtr)
        ' The frame starts with the device ID byte gbytID, followed by the fixed bytes 3, 0, 0, 0,
        ' 1.
        gAsyncCmmdSend(lngCmmdCtr).Buffer = Chr(gbytID) & Chr(&H3S) & Chr(&H0S) & Chr(&H0S) & Chr(&H0S) & Chr(&H1S)
        Mod_General.Mod_AtualizaDBCanalWUC711()
        gAsyncCmmdSend(lngCmmdCtr).TimeOut = 1000
        ' &H56 is 86 in decimal, so this index sits next to upload's 87.
        gAsyncCmmdSend(lngCmmdCtr).CommandIndex = &H56
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lngCmmdCtr As Int64
        Dim strCmmdSend As String
        Dim intColector As Integer
        Dim strNomeEqui As String
        '--------------------------------------------------------
        ' Comandos on-line
        '--------------------------------------------------------
        If (gintOnLineStatus And 1) <> 0 Then
            'Define o numero do colector
            intColector = 0
            'Obtem da base o numero de colectores e suas configuracoes
            Call Sub_GetIDandNomeEqui(intColector, strNomeEqui)
            lngCmmdCtr = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdCtr)
            strCmmdSend = Chr(gbytID) & Chr(&H3S) & Chr(&H0S) & Chr(&H0S) & Chr(&H0S) & Chr(&H1S)
            gAsyncCmmdSend(lngCmmdCtr).Buffer = strCmmdSend
            gAsyncCmmdSend(lngCmmdCtr).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdCtr).CommandIndex = 87
            'Pára a leitura ciclica
            gblnStopCyclicRead = False
            gblnIsCyclic = False
        End If

    End Sub

    Private Sub frmWUC711_Dwl_Up_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The status fields are filled before the read command is queued, so they show the values
        ' already held in gtypCmdLook.
        Sub_UpdateStatusComm()
        SubCmdAssynLerPrmComm()
    End Sub

    Public Sub Sub_UpdateStatusComm()

        ' Bit 0 picks the port. Clear shows 1 and set shows 2, and the Integer goes into Text
        ' through implicit conversion.
        txtPortaConec.Text = (gtypCmdLook.intStatus And 1) + 1
        If (gtypCmdLook.intStatus And 2) = 0 Then
            txtStatusPorta.Text = "Normal"
        Else
            txtStatusPorta.Text = "Default"
        End If
        ' Bit 2 (value 4) divided by 4 gives 0 or 1, plus 1. For intStatus = 6 the form shows port
        ' 1, "Default", last write 2.
        txtUltimaEscrita.Text = ((gtypCmdLook.intStatus And 4) \ 4) + 1

    End Sub

    Public Sub SubCmdAssynLerPrmComm()
        Dim lngCmmdCtr As Int64
        Dim strCmmdSend As String

        'Se estiver offline, não executa a função
        If (gintOnLineStatus And 1) = 0 Then
            Exit Sub
        End If
        lngCmmdCtr = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngCmmdCtr)
        ' This entry carries an empty buffer, so only index 152 tells it apart.
        strCmmdSend = String.Empty
        gAsyncCmmdSend(lngCmmdCtr).Buffer = strCmmdSend
        gAsyncCmmdSend(lngCmmdCtr).TimeOut = 1000
        gAsyncCmmdSend(lngCmmdCtr).CommandIndex = 152
    End Sub

    Public Sub sub_UpdateLanguage_frmWUC711_Dwl_Up()

        ' Each caption's base string index is offset by gintLanguage to pick the current language.
        Me.Text = GetStrings(5 + gintLanguage)
        cmdDownload.Text = GetStrings(85 + gintLanguage)
        cmdUpload.Text = GetStrings(86 + gintLanguage)
        gbComm.Text = GetStrings(402 + gintLanguage)
        lblPortaConec.Text = GetStrings(403 + gintLanguage)
        lblStatusPorta.Text = GetStrings(404 + gintLanguage)
        lblPortaUltEscrita.Text = GetStrings(405 + gintLanguage)
        ' Both parameter groups share string 406, and the " 1" or " 2" suffix tells them apart.
        gbPrmAtuaisP1.Text = GetStrings(406 + gintLanguage) & " 1"
        lblParP1.Text = GetStrings(322 + gintLanguage) & " :"
        lblDR1.Text = GetStrings(407 + gintLanguage)
        gbPrmAtuaisP2.Text = GetStrings(406 + gintLanguage) & " 2"
        lblParP2.Text = GetStrings(322 + gintLanguage) & " :"
        lblDR2.Text = GetStrings(407 + gintLanguage)

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'Necessário fazer esta alteração para as telas ficarem dentro da MDI Form.
        Me.MdiParent = frmMain
        frmMain.Show()

        sub_UpdateLanguage_frmWUC711_Dwl_Up()
    End Sub


End Class
