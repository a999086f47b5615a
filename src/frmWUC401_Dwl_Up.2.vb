Public Class frmWUC401_Dwl_Up

    Private Sub frmWUC401_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objOldSize As Point
        Dim objNewLoc As Point

        '*** ID ***
        txtAtualIDP1.Text = gtypCmdLook.intID

        ' *** Versão do Firmware ***
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion

        '*** Parâmetros da portas ***
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        With Me
            'guarda o tamanho anterior do formulário
            objOldSize = New Point(.Size)

            'coloca o formulário alinhado com o lado inferior

            '* AQUI POSICIONANDO O FORMULÁRIO **
            .Dock = DockStyle.Bottom

            ' Docking to the bottom places the form along the lower edge of the parent, and the
            ' location it gets there is kept before undocking so that the form stays at that spot
            ' and can still be moved freely.
            objNewLoc = New Point(.Location.X, .Location.Y) 'SE REMOVER A LINHA ACIMA O FORMULÁRIO SÓ É POSICIONADO E NÃO MANTÉM A POSIÇÃO ALTERADA E SE REMOVER ESTA 
            .Dock = DockStyle.None 'E QUISER MOVER ANTES DE REABRIR, O FORMULÁRIO SÓ MOVE SE MOVIMENTAR O MOUSE PARA FORA E DEPOIS VOLTAR A POSIÇÃO (JÁ COM O MOUSE LÁ) SE
            .Location = objNewLoc 'REMOVER ESTES PROCEDIMENTOS, NA SEGUNDA VEZ QUE NÃO ABRIR E O FORMULÁRIO FOR MOVIDO ELE TORNA AS POSIÇÕES ANTIGAS.
            ' Docking stretches the form to the parent's width, so the size from before docking is
            ' put back.
            .Size = objOldSize
        End With

    End Sub

    Public Sub New()
        ' Chamada exigida pelo Windows Form Designer.
        InitializeComponent()

        ' Adiciona algum código de inicialização depois de chamar InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngCont As Long

        'O botão só fica habilidado se estiver online por isso não precisa verificar se está online
        If (gintOnLineStatus And 1) <> 0 Then

            ' The open configuration is saved first so the queued command works from current table
            ' values; if saving fails, a message is shown and the command is not queued.
            If MGE_CheckIsFormOpened("frmWUC401_Config") = True Then

                'SE O FORMULÀRIO frmWUC401_Config ESTIVER ABERTO PRECISA SALVAR PARA PODER FAZER A REFERÊNCIA AOS VALORES DA TABELA DE DADOS
                If frmWUC401_Config.FunBlnSalvarConfigDB_WUC401() = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", vbCritical)
                    Exit Sub
                End If

            End If

            'MONTA O COMANDO E JOGA PARA O VETOR
            lngCont = UBound(gAsyncCmmdSend) + 1
            ' Appends one slot at the end, keeping earlier queued commands in order.
            ReDim Preserve gAsyncCmmdSend(lngCont)

            ' Upload sends the same six bytes; only CommandIndex tells the two apart.
            gAsyncCmmdSend(lngCont).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngCont).TimeOut = 1000
            gAsyncCmmdSend(lngCont).CommandIndex = 301

        End If

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lngCont As Long
        Dim strCommand As String = ""
        Dim intID As Integer
        Dim strNomeEqu As String = ""

        'O botão só fica habilidado se estiver online por isso não precisa verificar se está online
        If (gintOnLineStatus And 1) <> 0 Then

            Sub_GetIDandNomeEqui(intID, strNomeEqu)
            'SE ENTROU AQUI É PORQUE A COMUNICAÇÃO ESTÁ ATIVA E OU OFFLINE EM MANUAL OU AUTO

            'MONTA O COMANDO E JOGA PARA O VETOR
            lngCont = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCont)

            'MONTA O COMANDO
            strCommand = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

            gAsyncCmmdSend(lngCont).Buffer = strCommand
            gAsyncCmmdSend(lngCont).TimeOut = 1000
            gAsyncCmmdSend(lngCont).CommandIndex = 302

        End If
    End Sub
End Class
