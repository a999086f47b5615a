''' <summary>
''' Shows the device's current port parameters and queues the Download and Upload commands.
''' </summary>
Public Class frmWUC211_Dwl_Up

    Private Sub frmWUC211_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Atribui valores atuais (na memória do equipamento) aos controles
        'respectivamente.
        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        'Variáveis para forçar o redimensionamento do formulário
        Dim hvar_size As Point, hvar_location As Point
        ' Size is saved before docking because docking changes it; it is restored after undocking.
        hvar_size = New Point(Me.Size)
        Me.Dock = DockStyle.Bottom
        ' Docking to the bottom only serves to obtain this position.
        hvar_location = New Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None
        Me.Location = hvar_location
        Me.Size = hvar_size

        Dim hvar_br_equipid As Integer, hvar_nome_equip As String
        hvar_br_equipid = 0
        hvar_nome_equip = ""

        'Retorna o id e o nome do equipamento para titulo do formulário
        Call Sub_GetIDandNomeEqui(hvar_br_equipid, hvar_nome_equip)

        ' An empty name still yields a title starting with a space.
        Me.Text = hvar_nome_equip & " comunicação"

    End Sub

    Public Sub New()

        ' Esta chamada é necessária para o Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        Me.MdiParent = frmMain
        ' The parent must be set before this form is shown.
        frmMain.Show()

    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        'Download

        Dim hvar_indice_cmmd As Long
        Dim hvar_br_equipid As Integer, hvar_nome_equip As String

        hvar_indice_cmmd = 0

        ' Only bit 0 of gintOnLineStatus is tested; when it is clear the click does nothing and no
        ' command is queued.
        If gintOnLineStatus And 1 Then

            'Verifica se o formulário de configurações está aberto
            'e tenta salvar as configurações no banco de dados.
            'Logicamente no banco de dados são salvos ID e Nome do equipamento.
            If MGE_CheckIsFormOpened("frmWUC211_Config") Then
                frmWUC211_Config.Focus()
                ' A failed save shows the message and the download command is not queued.
                If Not frmWUC211_Config.FunBlnSalvarConfigDB_WUC211 Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

            hvar_br_equipid = 0
            hvar_nome_equip = ""

            'Faz o redimensionamento do array dos comandos a serem enviados 
            'pela porta. Incrementa a variavel onde ficara armazenado o valor
            'do id do comando a ser enviado..
            hvar_indice_cmmd = UBound(gAsyncCmmdSend) + 1
            ' gAsyncCmmdSend must already be dimensioned, as UBound raises an error on an
            ' uninitialized array. Example: UBound 4 gives index 5 and a six-slot array.
            ReDim Preserve gAsyncCmmdSend(hvar_indice_cmmd)

            'Armazena a string do comando a ser enviado pela porta.
            'gbytID - representa o ponto de medicao/sensor.
            gAsyncCmmdSend(hvar_indice_cmmd).Buffer = Chr(gbytID) & Chr(3) & Chr(0) _
                            & Chr(0) & Chr(0) & Chr(1)

            'Armazena o valor do Time Out de espera de retorno do comando
            'pelas portas.
            gAsyncCmmdSend(hvar_indice_cmmd).TimeOut = 1000

            'Armazena o valor do indice do comando para posterior identificação 
            '(resposta/retorno) de que o comando foi processado com sucesso,
            'erro ou Time Out.
            gAsyncCmmdSend(hvar_indice_cmmd).CommandIndex = 1201

        End If

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        'Upload

        Dim hvar_indice_cmmd As Long
        Dim hvar_send_cmmd As String
        Dim hvar_br_equipid As Integer, hvar_nome_equip As String

        hvar_indice_cmmd = 0 : hvar_send_cmmd = ""
        If gintOnLineStatus And 1 Then

            hvar_br_equipid = 0
            hvar_nome_equip = ""

            'Retorna o id e o nome do equipamento
            Call Sub_GetIDandNomeEqui(hvar_br_equipid, hvar_nome_equip)

            'Faz o redimensionamento do array dos comandos a serem enviados 
            'pela porta. Incrementa a variavel onde ficara armazenado o valor
            'do id do comando a ser enviado..
            hvar_indice_cmmd = UBound(gAsyncCmmdSend) + 1
            ' Appends one slot at the end, keeping any commands already queued.
            ReDim Preserve gAsyncCmmdSend(hvar_indice_cmmd)

            'Armazena a string do comando a ser enviado pela porta.
            'gbytID - representa o ponto de medicao/sensor.
            hvar_send_cmmd = Chr(gbytID) & Chr(3) & Chr(0) _
                            & Chr(0) & Chr(0) & Chr(1)

            ' Same six-character buffer as Download; only CommandIndex 1202 (against 1201) tells
            ' the two replies apart.
            gAsyncCmmdSend(hvar_indice_cmmd).Buffer = hvar_send_cmmd

            'Armazena o valor do Time Out de espera de retorno do comando
            'pelas portas.
            gAsyncCmmdSend(hvar_indice_cmmd).TimeOut = 1000

            'Armazena o valor do indice do comando para posterior identificação 
            '(resposta/retorno) de que o comando foi processado com sucesso,
            'erro ou Time Out.
            gAsyncCmmdSend(hvar_indice_cmmd).CommandIndex = 1202

        End If

    End Sub

End Class
