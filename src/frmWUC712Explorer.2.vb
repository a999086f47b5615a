' Drives the tree explorer for the WUC712 configuration. Selecting or clicking a node opens,
' focuses or switches panels on the alarm/channel configuration form and on the monitoring, chart
' and communication windows. The channel being left is saved in BeforeSelect and the channel
' arrived at is loaded in AfterSelect. Right-click menus copy one channel's sensor and alarm
' settings and paste them to the selected channel or to all channels, rewriting the equipment's
' _Config and _Alarm tables through DAO. The same menus add, edit, delete, run and stop animation
' screens, keeping TelasDef, TelaControleDef, the global gstrucPropTela array and the screen nodes
' numbered alike from zero. Option Compare Text makes every node-name comparison made with =
' ignore case.
Option Compare Text
''' <summary>
''' Created as an MDI child of frmMain, it reaches the other windows through their default
''' instances, mainly frmWUC712AlarmeConfig, whose two panels it switches between.
''' </summary>
Public Class frmWUC712Explorer
    ''' <summary>
    ''' One-based number of the channel last copied, where 0 means nothing has been copied yet.
    ''' MnuCopiar_Click sets it, the right-click menu reads it to enable the paste items, and both
    ''' paste functions use it as the IndexCanal of the source rows. Pasting does not reset it, so
    ''' one copy can be pasted many times.
    ''' </summary>
    Private fintCanalCopiadoWUC712 As Int16 = 0

    Private Sub frmWUC712Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' When the explorer closes, the main form's configuration menu entry and toolbar button
        ' are readjusted through sub_AjustaMenuToolBar, with the same argument pattern given for
        ' the menu and for the toolbar.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    ''' <summary>
    ''' Builds the starting view: it expands the tree, selects a default node, opens the
    ''' configuration form on its channel panel and adds one child node per screen saved in
    ''' TelasDef.
    ''' </summary>
    Private Sub frmWUC712Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.trwWUC712Config.ExpandAll()
        Me.trwWUC712Config.Nodes.Item(0).GetNodeCount(True)
        ' Selects the first child of the first child of the first root, which needs the tree to be
        ' at least three levels deep there. Setting SelectedNode here raises the selection
        ' handlers, so the configuration form may already be opened and a channel loaded by them
        ' before the next step.
        Me.trwWUC712Config.SelectedNode = Me.trwWUC712Config.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0)

        ' MGE_CheckIsFormOpened is given a form name. A closed form is shown, and an open one is
        ' only focused, so it keeps its current state.
        If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
            frmWUC712AlarmeConfig.Show()
        Else
            frmWUC712AlarmeConfig.Focus()
        End If

        ' Starts the configuration form on the channel panel. Unlike the selection handlers, this
        ' step does not move the panel to lblMark.
        With frmWUC712AlarmeConfig
            .panelConfigCanal.Visible = True
            .panelAlarm.Visible = False
        End With

        Dim pNodeTela As TreeNode

        ' Find with True searches every level for nodes named nAnimation, and the first match
        ' becomes the parent of one child per saved screen.
        pNodeTela = Me.trwWUC712Config.Nodes.Find("nAnimation", True)(0)

        If Not IsNothing(pNodeTela) Then
            Dim strQuery As String
            Dim rsDB As DAO.Recordset
            Dim pnomeTela As String
            Dim pintNumTela As Integer

            ' Ordering by Indice matters, because each row's node must land at the position equal
            ' to its Indice.
            strQuery = "SELECT * FROM TelasDef Order by Indice ASC ;"

            rsDB = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsDB.EOF Then

                While Not rsDB.EOF

                    pnomeTela = rsDB.Fields("Nome").Value
                    pintNumTela = rsDB.Fields("Indice").Value

                    pNodeTela.Nodes.Add(pnomeTela)
                    ' Item(pintNumTela) needs nAnimation to start with no children and the Indice
                    ' values to run 0, 1, 2 … without gaps, so that each new node's position
                    ' equals its Indice. For example, rows with Indice 0 and 1 give nodes at
                    ' positions 0 and 1 named Tela_0 and Tela_1. MnuDeletar_Click renumbers the
                    ' table so this still holds after a deletion.
                    pNodeTela.Nodes.Item(pintNumTela).Name = "Tela_" & pintNumTela

                    rsDB.MoveNext()

                End While

            End If

            ' The recordset is closed whether or not it returned rows.
            rsDB.Close()

            pNodeTela.ExpandAll()

        End If

        Call Sub_AtualizaArray()

    End Sub

    ''' <summary>
    ''' Runs after the selection has moved to e.Node and picks the window to open from the node's
    ''' own name or its parent's name. BeforeSelect has already saved the channel being left, so
    ''' this handler only loads.
    ''' </summary>
    Private Sub trwWUC712Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUC712Config.AfterSelect
        Dim pintCanalConfig As Int16
        Dim pNodeTelaParent As TreeNode
        Dim pNodeTela As TreeNode

        ' Tree positions are zero-based and channels are numbered from one, so the index is raised
        ' by one before any load. For example, the third channel node has Index 2 and loads
        ' channel 3.
        pintCanalConfig = e.Node.Index
        pNodeTela = e.Node.Parent

        With frmWUC712AlarmeConfig

            ' Root nodes have no parent, so selecting one does nothing here.
            If Not IsNothing(pNodeTela) Then

                ' A child of the nCConfig node is a channel: the configuration form is shown or
                ' focused, switched to its channel panel and filled with that channel's data from
                ' the database.
                If pNodeTela.Name = "nCConfig" Then

                    If Not MGE_CheckIsFormOpened(frmWUC712AlarmeConfig.Name) Then
                        frmWUC712AlarmeConfig.Show()
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        ' Moving the panel to lblMark's location puts whichever panel is visible
                        ' at the same spot. The move happens only when the panel was hidden.
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    pintCanalConfig = pintCanalConfig + 1

                    ' FunBlnGetBDDadosCanal returns False on failure. The user gets a message and
                    ' the handler carries on.
                    If Not frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(pintCanalConfig) Then
                        MsgBox("Não foi possível salvar os dados do canal: " & pintCanalConfig, MsgBoxStyle.Critical)
                    End If
                Else

                    ' Selecting the nCConfig node itself also loads a channel, numbered from that
                    ' node's own position plus one.
                    If e.Node.Name = "nCConfig" Then

                        If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                            frmWUC712AlarmeConfig.Show()
                        Else
                            frmWUC712AlarmeConfig.Focus()
                        End If

                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False
                            .panelConfigCanal.Location = .lblMark.Location
                        End If

                        pintCanalConfig = pintCanalConfig + 1

                        If Not frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(pintCanalConfig) Then
                            MsgBox("Não foi possível salvar os dados do canal: " & pintCanalConfig, MsgBoxStyle.Critical)
                        End If
                    Else

                        ' The alarm output node moves the alarm panel to lblMark, shows it in
                        ' place of the channel panel and loads no channel.
                        If e.Node.Name = "nAlarmeSaida" Then

                            If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                                frmWUC712AlarmeConfig.Show()
                            Else
                                frmWUC712AlarmeConfig.Focus()
                            End If

                            If .panelAlarm.Visible = False Then
                                .panelAlarm.Location = .lblMark.Location
                                .panelAlarm.Visible = True
                                .panelConfigCanal.Visible = False
                            End If

                        Else

                            ' Bit 0 of gintOnLineStatus is tested with And, so a value of 3 gives
                            ' 1 (online) and 2 gives 0. While online and with the window closed,
                            ' the window is not shown here; only its global flag, such as
                            ' gblnShowfrmMonitoraAlarme, is raised. An already open window is just
                            ' focused.
                            If e.Node.Name = "nAlarmeStatus" Then
                                If Not MGE_CheckIsFormOpened("frmMonit_Alarmes") Then

                                    If gintOnLineStatus And 1 Then
                                        gblnShowfrmMonitoraAlarme = True
                                    Else
                                        frmMonit_Alarmes.Show()
                                    End If

                                Else
                                    frmMonit_Alarmes.Focus()
                                End If

                            Else
                                ' Modbus monitoring and the chart follow the same pattern: an open
                                ' window is focused, otherwise being online sets its flag and
                                ' being offline shows it directly.
                                If e.Node.Name = "nMonitoringModbus" Then

                                    If Not MGE_CheckIsFormOpened("frmmonitoracao") Then

                                        If gintOnLineStatus And 1 Then
                                            gblnShowFormMonitoracao = True
                                        Else
                                            frmmonitoracao.Show()
                                        End If

                                    Else
                                        frmmonitoracao.Focus()
                                    End If
                                Else

                                    If e.Node.Name = "nGrafico" Then

                                        If Not MGE_CheckIsFormOpened("frmWUC712_Chart") Then
                                            If gintOnLineStatus And 1 Then
                                                gblnShowFormGrafico = True
                                            Else
                                                frmWUC712_Chart.Show()
                                            End If

                                        Else
                                            frmWUC712_Chart.Focus()
                                        End If

                                    Else
                                        ' Communication differs. Offline, frmOnline is shown
                                        ' modally and the main form's Go Online menu and toolbar
                                        ' button are readjusted once the dialog returns. An open
                                        ' frmWUC712_Dwl_Up is focused when online, but closed
                                        ' before that dialog when offline.
                                        If e.Node.Name = "nCommunication" Then
                                            If Not MGE_CheckIsFormOpened("frmWUC712_Dwl_Up") Then
                                                If gintOnLineStatus And 1 Then
                                                    gblnShowfrmWUC712_Dwl_Up = True
                                                Else
                                                    frmOnline.ShowDialog()
                                                    Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                                End If
                                            Else
                                                If gintOnLineStatus And 1 Then
                                                    frmWUC712_Dwl_Up.Focus()
                                                Else
                                                    frmWUC712_Dwl_Up.Close()
                                                    frmOnline.ShowDialog()
                                                    Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                                End If
                                            End If
                                        End If
                                    End If

                                End If
                            End If

                        End If
                    End If
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' After the designer controls exist, the form is made an MDI child of frmMain, frmMain is
    ''' shown as its container, and the popup handlers are then attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.MdiParent = frmMain
        Call frmMain.Show()

        InicializaMenuPopUp()
    End Sub

    ''' <summary>
    ''' Uses AddHandler to attach the Click handlers of the copy, paste and paste-all items when the
    ''' form is constructed.
    ''' </summary>
    Private Sub InicializaMenuPopUp()

        AddHandler MnuCopiar.Click, AddressOf MnuCopiar_Click
        AddHandler MnuColar.Click, AddressOf MnuColar_Click
        AddHandler MnuColarTodos.Click, AddressOf MnuColarTodos_Click

    End Sub
    ''' <summary>
    ''' Fires before the selection moves, while SelectedNode still holds the node being left, so
    ''' this handler saves and AfterSelect then loads the new node.
    ''' </summary>
    Private Sub trwWUC712Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUC712Config.BeforeSelect
        'Verificar qual link do nó foi selecionado anteriormente
        'e fazer as atualizações necessárias ao deixar o referido Canal
        Dim pNodeTela As TreeNode
        Dim pNodeTelaParent As TreeNode
        Dim pCan As String
        Dim pintCanalConfig As Integer

        ' On the very first selection there is no previous node, so nothing is saved.
        pNodeTela = Me.trwWUC712Config.SelectedNode

        If IsNothing(pNodeTela) Then Exit Sub

        pNodeTelaParent = pNodeTela.Parent
        pCan = pNodeTela.Text

        ' The first save uses the channel number stored in the open configuration form, its
        ' fintCanal, rather than anything read from the tree.
        If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
            pintCanalConfig = frmWUC712AlarmeConfig.fintCanal

            'salvando os dados do canal selecionado..NOVO CODIGO
            If Not frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(pintCanalConfig) Then
                MsgBox("Não foi possível salvar os dados do canal: " & pintCanalConfig, MsgBoxStyle.Critical)
            End If
        End If

        With frmWUC712AlarmeConfig

            If Not IsNothing(pNodeTelaParent) Then

                ' For the second save, the node being left must be a channel under nCConfig or
                ' nCConfig itself. If the configuration form is not open, there is no channel data
                ' to save and the handler stops.
                If (pNodeTelaParent.Name = "nCConfig") Or (pNodeTela.Name = "nCConfig") Then
                    If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                        'Não existe canal selecionado,mostrar form sem canal selecionado
                        Exit Sub
                    End If

                    frmWUC712AlarmeConfig.Focus()

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    ' For example, leaving the second channel node (Index 1) saves channel 2
                    ' before AfterSelect loads the newly selected channel.
                    pintCanalConfig = pNodeTela.Index + 1
                    'salvando os dados do canal selecionado..NOVO CODIGO

                    If Not frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(pintCanalConfig) Then
                        MsgBox("Não foi possível salvar os dados do canal: " & pintCanalConfig, MsgBoxStyle.Critical)
                    End If
                End If
            End If

        End With

    End Sub

    Private Sub trwWUC712Config_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trwWUC712Config.KeyDown

    End Sub

    Private Sub trwWUC712Config_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trwWUC712Config.MouseWheel
    End Sub

    ''' <summary>
    ''' Cn12 is whatever SelectedNode holds when the click is raised, pCn3 is the clicked node, and
    ''' pCn23 and pCn4 are their parents. The channel and screen numbers below come from node
    ''' positions.
    ''' </summary>
    Private Sub trwWUC712Config_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUC712Config.NodeMouseClick
        Dim Cn12 As TreeNode
        Dim pCn23 As TreeNode
        Dim pCn3 As TreeNode
        Dim pCn4 As TreeNode
        Dim pintCanalConfig As Int16

        Cn12 = Me.trwWUC712Config.SelectedNode
        pCn23 = Cn12.Parent
        pCn3 = e.Node
        pCn4 = pCn3.Parent
        pintCanalConfig = pCn3.Index

        ' A left click acts only when the clicked node's name equals the selected node's name, as
        ' when the node already selected is clicked again and no AfterSelect follows. The body
        ' repeats AfterSelect's dispatch for the clicked node.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Verificar qual link do nó foi selecionado anteriormente
            'e fazer as atualizações necessárias ao deixar o referido Canal
            If Cn12.Name = pCn3.Name Then

                With frmWUC712AlarmeConfig

                    If Not IsNothing(pCn4) Then

                        If pCn4.Name = "nCConfig" Then
                            If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                                frmWUC712AlarmeConfig.Show()
                            Else
                                frmWUC712AlarmeConfig.Focus()
                            End If

                            If .panelConfigCanal.Visible = False Then
                                .panelConfigCanal.Visible = True
                                .panelAlarm.Visible = False
                                .panelConfigCanal.Location = .lblMark.Location
                            End If

                            ' The zero-based position plus one gives the channel to load, for
                            ' example Index 0 loads channel 1.
                            pintCanalConfig = pintCanalConfig + 1

                            If Not frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(pintCanalConfig) Then
                                MsgBox("Não foi possível salvar os dados do canal: " & pintCanalConfig, MsgBoxStyle.Critical)
                            End If
                        Else

                            If pCn3.Name = "nCConfig" Then
                                If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                                    frmWUC712AlarmeConfig.Show()
                                Else
                                    frmWUC712AlarmeConfig.Focus()
                                End If

                                If .panelConfigCanal.Visible = False Then
                                    .panelConfigCanal.Visible = True
                                    .panelAlarm.Visible = False
                                    .panelConfigCanal.Location = .lblMark.Location
                                End If

                                pintCanalConfig = pintCanalConfig + 1
                                If Not frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(pintCanalConfig) Then
                                    MsgBox("Não foi possível salvar os dados do canal: " & pintCanalConfig, MsgBoxStyle.Critical)
                                End If
                            Else

                                If pCn3.Name = "nAlarmeSaida" Then
                                    If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                                        frmWUC712AlarmeConfig.Show()
                                    Else
                                        frmWUC712AlarmeConfig.Focus()
                                    End If

                                    If .panelAlarm.Visible = False Then
                                        .panelAlarm.Location = .lblMark.Location
                                        .panelAlarm.Visible = True
                                        .panelConfigCanal.Visible = False
                                    End If
                                Else

                                    If pCn3.Name = "nAlarmeStatus" Then

                                        If Not MGE_CheckIsFormOpened("frmMonit_Alarmes") Then
                                            If gintOnLineStatus And 1 Then
                                                gblnShowfrmMonitoraAlarme = True
                                            Else
                                                frmMonit_Alarmes.Show()
                                            End If
                                        Else
                                            frmMonit_Alarmes.Focus()
                                        End If

                                    Else
                                        If pCn3.Name = "nMonitoringModbus" Then

                                            If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                                If gintOnLineStatus And 1 Then
                                                    gblnShowFormMonitoracao = True
                                                Else
                                                    frmmonitoracao.Show()
                                                End If
                                            Else
                                                frmmonitoracao.Focus()
                                            End If

                                        Else
                                            If pCn3.Name = "nGrafico" Then

                                                If Not MGE_CheckIsFormOpened("frmWUC712_Chart") Then
                                                    If gintOnLineStatus And 1 Then
                                                        gblnShowFormGrafico = True
                                                    Else
                                                        frmWUC712_Chart.Show()
                                                    End If

                                                Else
                                                    frmWUC712_Chart.Focus()
                                                End If

                                            Else
                                                If pCn3.Name = "nCommunication" Then
                                                    If Not MGE_CheckIsFormOpened("frmWUC712_Dwl_Up") Then
                                                        If gintOnLineStatus And 1 Then
                                                            gblnShowfrmWUC712_Dwl_Up = True
                                                        Else
                                                            frmOnline.ShowDialog()
                                                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                                        End If
                                                    Else
                                                        If gintOnLineStatus And 1 Then
                                                            frmWUC712_Dwl_Up.Focus()
                                                        Else
                                                            frmWUC712_Dwl_Up.Close()
                                                            frmOnline.ShowDialog()
                                                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End With
            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            'Verificar qual link do nó foi selecionado anteriormente
            'e fazer as atualizações necessárias ao deixar o referido Canal
            'salvando os dados do canal selecionado..NOVO CODIGO
            With frmWUC712AlarmeConfig
                ' The channel number comes from the selected node Cn12, not the clicked one. For
                ' example, with the fourth channel selected (Index 3), the copy item reads channel
                ' 4.
                Dim pitnChan As Int16 = Cn12.Index
                pitnChan = pitnChan + 1

                If Not IsNothing(pCn4) Then
                    ' The copy/paste items are made visible only when the clicked node has a
                    ' parent and the selected node is a channel under nCConfig or nCConfig itself.
                    ' In every other case all of the strip's items are hidden.
                    If (Not IsNothing(pCn23) AndAlso pCn23.Name = "nCConfig") Or (Cn12.Name = "nCConfig") Then
                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_CopyPaste, True)

                        ' The selected channel is saved before the menu opens, so a copy made next
                        ' finds its latest values in the database, which is where the paste
                        ' functions read from.
                        If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                            'salvando os dados do canal selecionado..NOVO CODIGO
                            If Not frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(pitnChan) Then
                                MsgBox("Não foi possível salvar os dados do canal: " & pitnChan, MsgBoxStyle.Critical)
                            End If
                        End If

                        ' Menu texts come from GetStrings, with the base index shifted by
                        ' gintLanguage.
                        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & pitnChan

                        ' An Int16 used as a condition is True when nonzero, so paste is offered
                        ' whenever any channel has been copied.
                        If Me.fintCanalCopiadoWUC712 Then
                            Me.MnuColar.Enabled = True
                            Me.MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC712
                            Me.MnuColarTodos.Enabled = True
                            Me.MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC712 & " " & GetStrings(229 + gintLanguage)
                        Else
                            Me.MnuColar.Enabled = False
                            Me.MnuColar.Text = GetStrings(228 + gintLanguage) & ": "
                            Me.MnuColarTodos.Enabled = False
                            Me.MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC712 & " " & GetStrings(229 + gintLanguage)
                        End If

                        ' Pasting a channel onto itself is blocked. For example, with channel 2
                        ' copied and channel 2 selected, single paste is disabled while paste-all
                        ' stays enabled.
                        If fintCanalCopiadoWUC712 = pitnChan Then
                            Me.MnuColar.Enabled = False
                            Me.MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC712
                        End If
                        ' Assigns the strip to the form's ContextMenuStrip property. When the
                        ' clicked node is a screen node, the assignment further down replaces it.
                        Me.ContextMenuStrip = MnuWUC712_CopyPaste
                    Else
                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_CopyPaste, False)
                    End If
                Else
                    Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_CopyPaste, False)
                End If
                ' StartsWith is case-sensitive, unlike the = comparisons, and matches nAnimation
                ' through "nAnima" and the screen nodes named Tela_0, Tela_1 …. All five screen
                ' items are first unchecked and disabled, then selectively enabled.
                If pCn3.Name.StartsWith("nAnima") Or pCn3.Name.StartsWith("Tela") Then
                    MnuDeletar.Checked = False
                    MnuEditar.Checked = False
                    MnuNovo.Checked = False
                    MnuRun.Checked = False
                    mnuParar.Checked = False
                    MnuDeletar.Enabled = False
                    MnuEditar.Enabled = False
                    MnuNovo.Enabled = False
                    MnuRun.Enabled = False
                    mnuParar.Enabled = False

                    ' On the animation node only New is enabled, since screens are added as its
                    ' children.
                    If pCn3.Name.StartsWith("nAnima") Then

                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_Animation, True)
                        MnuDeletar.Enabled = False
                        MnuEditar.Enabled = False
                        MnuRun.Enabled = False
                        MnuNovo.Enabled = True
                        mnuParar.Enabled = False

                    ElseIf pCn3.Name.StartsWith("Tela") Then
                        ' The clicked screen node is selected explicitly, which raises the
                        ' selection handlers. Edit, Delete, Run and Stop all read SelectedNode, so
                        ' they act on this node.
                        trwWUC712Config.SelectedNode = pCn3
                        MnuDeletar.Enabled = True
                        MnuEditar.Enabled = True
                        MnuNovo.Enabled = False
                        'Check when it is a Running Screen

                        If gintOnLineStatus <> 0 Then

                            ' Here any nonzero gintOnLineStatus counts as online, not only bit 0.
                            ' The screen's run flag in gstrucPropTela, indexed by the node's
                            ' position, leaves exactly one of Run and Stop available.
                            If gstrucPropTela(pCn3.Index).run Then
                                MnuRun.Enabled = False
                                mnuParar.Enabled = True
                            Else
                                MnuRun.Enabled = True
                                mnuParar.Enabled = False
                            End If
                        Else
                            ' Offline, neither Run nor Stop can be used.
                            MnuRun.Enabled = False
                            mnuParar.Enabled = False
                        End If
                    Else
                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_Animation, False)
                    End If
                    Me.ContextMenuStrip = MnuWUC712_Animation

                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the strip to the given value. An empty strip gives the range 0
    ''' To -1 and nothing changes.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pmnuPopUp As System.Windows.Forms.ContextMenuStrip, ByVal pblnControl As Boolean)
        Dim iCnt As Integer = 0
        For iCnt = 0 To pmnuPopUp.Items.Count - 1
            pmnuPopUp.Items.Item(iCnt).Visible = pblnControl
        Next
    End Sub


    ''' <summary>
    ''' Combines both selection steps for a given node. It first saves the channel being left, as
    ''' BeforeSelect does, then opens windows and loads data for pCn3 with the same name checks as
    ''' AfterSelect.
    ''' </summary>
    Private Sub SaveAndGetDataDB(ByVal pCn3 As TreeNode)
        Dim pintCanalConfig As Int16
        Dim Cn12 As TreeNode
        Dim pCn23 As TreeNode
        Dim pCn4 As TreeNode
        Dim pCn As String

        Cn12 = Me.trwWUC712Config.SelectedNode
        If IsNothing(Cn12) Then Exit Sub

        pCn23 = Cn12.Parent
        pCn = Cn12.Text

        'salvando os dados do canal selecionado..NOVO CODIGO
        If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
            ' The form's own fintCanal is saved first. The selected node's Index+1 is saved again
            ' only if that node is a channel or nCConfig.
            pintCanalConfig = frmWUC712AlarmeConfig.fintCanal

            If Not frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(pintCanalConfig) Then
                MsgBox("Não foi possível salvar os dados dos canal: " & Cn12.Index, MsgBoxStyle.Critical)
            End If
        End If
        'salvando os dados do canal selecionado..NOVO CODIGO
        With frmWUC712AlarmeConfig

            If Not IsNothing(pCn23) Then

                If (pCn23.Name = "nCConfig") Or (Cn12.Name = "nCConfig") Then
                    If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                        'Não existe canal selecionado,mostrar form sem canal selecionado
                        Exit Sub
                    End If

                    frmWUC712AlarmeConfig.Focus()

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location

                    End If

                    pintCanalConfig = Cn12.Index + 1
                    'salvando os dados do canal selecionado..NOVO CODIGO
                    If Not frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(pintCanalConfig) Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & Cn12.Index, MsgBoxStyle.Critical)
                    End If

                End If
            End If
        End With

        Dim iTmp As Int16
        Dim pCn23T As TreeNode

        ' pCn3 is the node being arrived at, and its zero-based Index plus one is the channel
        ' loaded, for example Index 4 loads channel 5.
        pCn4 = pCn3
        iTmp = pCn4.Index
        pCn23T = pCn4.Parent

        With frmWUC712AlarmeConfig

            If Not IsNothing(pCn23T) Then

                If pCn23T.Name = "nCConfig" Then
                    If Not MGE_CheckIsFormOpened(frmWUC712AlarmeConfig.Name) Then
                        frmWUC712AlarmeConfig.Show()
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    iTmp = iTmp + 1
                    If Not frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(iTmp) Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & iTmp, MsgBoxStyle.Critical)
                    End If
                Else

                    If pCn4.Name = "nCConfig" Then

                        If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                            frmWUC712AlarmeConfig.Show()
                        Else
                            frmWUC712AlarmeConfig.Focus()
                        End If

                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False
                            .panelConfigCanal.Location = .lblMark.Location
                        End If

                        iTmp = iTmp + 1

                        If Not frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(iTmp) Then
                            MsgBox("Não foi possível salvar os dados dos canal: " & iTmp, MsgBoxStyle.Critical)
                        End If
                    Else

                        If pCn4.Name = "nAlarmeSaida" Then

                            If Not MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") Then
                                frmWUC712AlarmeConfig.Show()
                            Else
                                frmWUC712AlarmeConfig.Focus()
                            End If

                            If .panelAlarm.Visible = False Then
                                .panelAlarm.Location = .lblMark.Location
                                .panelAlarm.Visible = True
                                .panelConfigCanal.Visible = False
                            End If
                        Else
                            If pCn4.Name = "nAlarmeStatus" Then
                                If Not MGE_CheckIsFormOpened("frmMonit_Alarmes") Then
                                    If gintOnLineStatus And 1 Then
                                        gblnShowfrmMonitoraAlarme = True
                                    Else
                                        frmMonit_Alarmes.Show()
                                    End If
                                Else
                                    frmMonit_Alarmes.Focus()
                                End If

                            Else
                                If pCn4.Name = "nMonitoringModbus" Then
                                    If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                        If gintOnLineStatus And 1 Then
                                            gblnShowFormMonitoracao = True
                                        Else
                                            frmmonitoracao.Show()
                                        End If
                                    Else
                                        frmmonitoracao.Focus()
                                    End If

                                Else

                                    If pCn4.Name = "nGrafico" Then
                                        If Not MGE_CheckIsFormOpened("frmWUC712_Chart") Then
                                            If gintOnLineStatus And 1 Then
                                                gblnShowFormGrafico = True
                                            Else
                                                frmWUC712_Chart.Show()
                                            End If
                                        Else
                                            frmWUC712_Chart.Focus()
                                        End If

                                    Else

                                        If pCn4.Name = "nCommunication" Then
                                            If Not MGE_CheckIsFormOpened("frmWUC712_Dwl_Up") Then
                                                If gintOnLineStatus And 1 Then
                                                    gblnShowfrmWUC712_Dwl_Up = True
                                                Else
                                                    frmOnline.ShowDialog()
                                                    Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                                End If
                                            Else
                                                If gintOnLineStatus And 1 Then
                                                    frmWUC712_Dwl_Up.Focus()
                                                Else
                                                    frmWUC712_Dwl_Up.Close()
                                                    frmOnline.ShowDialog()
                                                    Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Pastes only while the item's CheckState is Checked, and clears the check afterwards whether
    ''' the paste succeeded or failed.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuColar.Click
        Dim pchLastCan As Int16

        If Me.MnuColar.CheckState = CheckState.Checked Then
            If Not FunBlnColarCanal() Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                Me.MnuColar.CheckState = CheckState.Unchecked
            Else
                ' Reloads the target channel into the configuration form so that it shows the
                ' pasted values. The channel is the selected node's Index+1.
                If Not frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(CShort(trwWUC712Config.SelectedNode.Index + 1)) Then
                    MsgBox("Não foi possível salvar os dados do canal: " & (trwWUC712Config.SelectedNode.Index + 1), MsgBoxStyle.Critical)
                End If
                pchLastCan = trwWUC712Config.SelectedNode.Index
                pchLastCan += 1
                ' The form caption becomes gstrEquip followed by ": Canal " and the channel
                ' number, for example channel 5 when the selected node has Index 4.
                frmWUC712AlarmeConfig.Text = gstrEquip & ": Canal " & pchLastCan
                Me.MnuColar.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copying only records a channel number and reads no data, so a later paste takes whatever the
    ''' database holds at that moment.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuCopiar.Click
        Dim pchLastCan As Int16

        pchLastCan = trwWUC712Config.SelectedNode.Index
        Dim pEqIndex As Integer = 0
        Dim pEquiesq As String = ""
        Call Sub_GetIDandNomeEqui(pEqIndex, pEquiesq)
        ' Index is zero-based, so the third channel (Index 2) is recorded as channel 3. A result
        ' of 0 disables paste and keeps the previous copy.
        pchLastCan += 1

        If pchLastCan = 0 Then
            MnuColar.Enabled = False
            Exit Sub
        Else
            MnuColar.Enabled = True
        End If

        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & pchLastCan
        ' Stored for the paste functions and for the right-click menu texts.
        fintCanalCopiadoWUC712 = pchLastCan
    End Sub

    ''' <summary>
    ''' Pastes the copied channel to all channels while the item is checked, then reloads the selected
    ''' channel and clears the check.
    ''' </summary>
    Private Sub MnuColarTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuColarTodos.Click
        If Me.MnuColarTodos.CheckState = CheckState.Checked Then
            Dim pblnres As Boolean
            pblnres = FunBlnColarTodosCanais()
            ' The selected channel is reloaded only if the paste succeeded. Either failure gives
            ' the same message, clears the check and leaves the handler.
            If pblnres Then pblnres = frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(CShort(trwWUC712Config.SelectedNode.Index + 1))
            If pblnres = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                Me.MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            End If
            If pblnres = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & Me.fintCanalCopiadoWUC712, MsgBoxStyle.Critical)
            End If
            Dim pchLastCan As Int16
            pchLastCan = trwWUC712Config.SelectedNode.Index
            pchLastCan += 1
            ' Same caption rule as single paste: equipment name, ": Canal " and the selected
            ' node's Index+1.
            frmWUC712AlarmeConfig.Text = gstrEquip & ": Canal " & pchLastCan
            Me.MnuColarTodos.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Writes the source channel's six _Config fields into every targeted channel row and its two
    ''' alarms' four _Alarm fields into every channel. It returns True only if it runs to the end,
    ''' because assigning 0 and 1 to the Boolean result gives False and True.
    ''' </summary>
    Public Function FunBlnColarTodosCanais() As Boolean
        FunBlnColarTodosCanais = 0
        Dim pEqIndex As Integer = 0
        Dim qstrEquiesq As String = ""
        ' Sub_GetIDandNomeEqui supplies the equipment index and the name that prefixes the _Config
        ' and _Alarm table names used below.
        Call Sub_GetIDandNomeEqui(pEqIndex, qstrEquiesq)


        Dim pintTypeSensor As Integer = 0
        Dim psngOffset As Single = 0
        Dim pintDecimalPositio As Integer = 0
        Dim psngMinInd As Single = 0
        Dim psngMaxInd As Single = 0
        Dim psngFreqLimit As Single = 0

        ' Arrays declared with (2) hold indexes 0 to 2. Alarms are numbered 1 and 2, so slot 0
        ' stays at zero.
        Dim pAlarmeCondicao(2) As Integer
        Dim psngVlStatus(2) As Single
        Dim psngVlEspera(2) As Single
        Dim psngVlStatusAcion(2) As Single

        Dim pstrQuery As String
        Dim pDBRecSet As DAO.Recordset

        ' The copied channel number is placed straight into the query text. If no row matches, all
        ' six values stay 0 and zeros are pasted.
        pstrQuery = "SELECT * FROM " & qstrEquiesq & "_Config WHERE IndexCanal = " & fintCanalCopiadoWUC712 & " ;"
        pDBRecSet = gdbTrab.OpenRecordset(pstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not pDBRecSet.EOF Then
            ' A DBNull field keeps its default of 0 rather than being assigned.
            If Not pDBRecSet.Fields("TipoSensor").Value Is System.DBNull.Value Then pintTypeSensor = pDBRecSet.Fields("TipoSensor").Value
            If Not pDBRecSet.Fields("Offset").Value Is System.DBNull.Value Then psngOffset = pDBRecSet.Fields("Offset").Value
            If Not pDBRecSet.Fields("PDecimal").Value Is System.DBNull.Value Then pintDecimalPositio = pDBRecSet.Fields("PDecimal").Value
            If Not pDBRecSet.Fields("Ind_Min").Value Is System.DBNull.Value Then psngMinInd = pDBRecSet.Fields("Ind_Min").Value
            If Not pDBRecSet.Fields("Ind_Max").Value Is System.DBNull.Value Then psngMaxInd = pDBRecSet.Fields("Ind_Max").Value
            If Not pDBRecSet.Fields("FreqMaxUnEng").Value Is System.DBNull.Value Then psngFreqLimit = pDBRecSet.Fields("FreqMaxUnEng").Value
        End If

        pDBRecSet.Close()

        'Verificar se a Cópia é de freqüência.Neste caso somente colar para 
        'canais de 1 a 4
        If pintTypeSensor = 16 Then
            ' Sensor type 16 is limited to channels 1 to 4. If the user confirms, only those rows
            ' are selected; if the user declines, the function returns False with nothing written.
            If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Clicando em 'Sim' os tipo de entrada Freqüência sera colado para os canais 1 a 4. Clicando em 'Não' será abortada a operação.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Function
            pstrQuery = "SELECT * FROM " & qstrEquiesq & "_Config WHERE IndexCanal >= 1 AND IndexCanal <= 4 ;"
        Else
            ' For any other type, every row of the _Config table is written, the source row
            ' included.
            pstrQuery = "SELECT * FROM " & qstrEquiesq & "_Config ;"
        End If

        pDBRecSet = gdbTrab.OpenRecordset(pstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not pDBRecSet.EOF Then
            While Not pDBRecSet.EOF
                ' Each row is edited, its six fields are set and Update is called before MoveNext,
                ' so the channels are written one after another.
                pDBRecSet.Edit()

                pDBRecSet.Fields("TipoSensor").Value = pintTypeSensor
                pDBRecSet.Fields("Offset").Value = psngOffset
                pDBRecSet.Fields("PDecimal").Value = pintDecimalPositio
                pDBRecSet.Fields("Ind_Min").Value = psngMinInd
                pDBRecSet.Fields("Ind_Max").Value = psngMaxInd
                pDBRecSet.Fields("FreqMaxUnEng").Value = psngFreqLimit

                pDBRecSet.Update(, False)
                pDBRecSet.MoveNext()
            End While
        End If

        pDBRecSet.Close()

        Dim pyIndexCCopy As Int16
        Dim pCboAlarme As Int16
        Dim pCboAlmCond As Int16
        Dim pstrQuery1 As String
        Dim pDBRecSet1 As DAO.Recordset

        ' Reads alarms 1 and 2 of the source channel. A missing alarm row leaves its slot at zero.
        For pCboAlarme = 1 To 2
            pstrQuery1 = "SELECT * FROM " & qstrEquiesq & "_Alarm WHERE IndexCanal = " & Me.fintCanalCopiadoWUC712 & " and Alarme = " & pCboAlarme & ";"
            pDBRecSet1 = gdbTrab.OpenRecordset(pstrQuery1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not pDBRecSet1.EOF Then
                If Not pDBRecSet1.Fields("Histerese").Value Is System.DBNull.Value Then psngVlStatusAcion(pCboAlarme) = pDBRecSet1.Fields("Histerese").Value
                If Not pDBRecSet1.Fields("Cond_Alarme").Value Is System.DBNull.Value Then pAlarmeCondicao(pCboAlarme) = pDBRecSet1.Fields("Cond_Alarme").Value
                If Not pDBRecSet1.Fields("Espera").Value Is System.DBNull.Value Then psngVlEspera(pCboAlarme) = pDBRecSet1.Fields("Espera").Value
                If Not pDBRecSet1.Fields("SetPoint").Value Is System.DBNull.Value Then psngVlStatus(pCboAlarme) = pDBRecSet1.Fields("SetPoint").Value
            End If

            pDBRecSet1.Close()
        Next

        'Coloca o valor do campo do type config alarme no banco de dados
        Dim pTotalCan As Integer
        ' Alarm settings go to channels 1 through MCO_FunInt_GetTotalInput(pEqIndex), even when
        ' type 16 limited the _Config paste to channels 1 to 4. For example, 8 inputs means 16
        ' alarm queries, and channel/alarm pairs without a row are skipped.
        pTotalCan = MCO_FunInt_GetTotalInput(pEqIndex)
        Dim pCanAlarme As Integer
        pCanAlarme = 0

        For pCanAlarme = 1 To pTotalCan

            For pCboAlarme = 1 To 2
                pstrQuery1 = "SELECT * FROM " & qstrEquiesq & "_Alarm WHERE IndexCanal = " & pCanAlarme & " and Alarme = " & pCboAlarme & ";"
                pDBRecSet1 = gdbTrab.OpenRecordset(pstrQuery1, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not pDBRecSet1.EOF Then
                    pDBRecSet1.Edit()

                    pDBRecSet1.Fields("Histerese").Value = psngVlStatusAcion(pCboAlarme)
                    pDBRecSet1.Fields("Cond_Alarme").Value = pAlarmeCondicao(pCboAlarme)
                    pDBRecSet1.Fields("Espera").Value = psngVlEspera(pCboAlarme)
                    pDBRecSet1.Fields("SetPoint").Value = psngVlStatus(pCboAlarme)

                    pDBRecSet1.Update(, False)
                End If

                pDBRecSet1.Close()
            Next
        Next

        ' Reached only after both tables have been written.
        FunBlnColarTodosCanais = 1
    End Function

    ''' <summary>
    ''' Performs the same copy as the paste-all function, but for one target, the selected channel
    ''' (Index+1), and without a confirmation prompt. It returns False when it aborts.
    ''' </summary>
    Public Function FunBlnColarCanal() As Boolean
        FunBlnColarCanal = 0
        Dim pintCanalConfig As Int16
        pintCanalConfig = trwWUC712Config.SelectedNode.Index
        pintCanalConfig = pintCanalConfig + 1

        Dim pEqIndex As Integer = 0
        Dim pEquiesq As String = ""
        Call Sub_GetIDandNomeEqui(pEqIndex, pEquiesq)

        Dim pintTypeSensor As Integer = 0
        Dim psngOffset As Single = 0
        Dim pintDecimalPositio As Integer = 0
        Dim psngMinInd As Single = 0
        Dim psngMaxInd As Single = 0
        Dim psngFreqLimit As Single = 0

        Dim pAlarmeCondicao(2) As Integer
        Dim psngVlStatus(2) As Single
        Dim psngVlEspera(2) As Single
        Dim psngVlStatusAcion(2) As Single

        Dim pstrQuery As String
        Dim pDBRecSet As DAO.Recordset

        pstrQuery = "SELECT * FROM " & pEquiesq & "_Config WHERE IndexCanal = " & Me.fintCanalCopiadoWUC712 & " ;"
        pDBRecSet = gdbTrab.OpenRecordset(pstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not pDBRecSet.EOF Then
            If Not pDBRecSet.Fields("TipoSensor").Value Is System.DBNull.Value Then pintTypeSensor = pDBRecSet.Fields("TipoSensor").Value
            If Not pDBRecSet.Fields("Offset").Value Is System.DBNull.Value Then psngOffset = pDBRecSet.Fields("Offset").Value
            If Not pDBRecSet.Fields("PDecimal").Value Is System.DBNull.Value Then pintDecimalPositio = pDBRecSet.Fields("PDecimal").Value
            If Not pDBRecSet.Fields("Ind_Min").Value Is System.DBNull.Value Then psngMinInd = pDBRecSet.Fields("Ind_Min").Value
            If Not pDBRecSet.Fields("Ind_Max").Value Is System.DBNull.Value Then psngMaxInd = pDBRecSet.Fields("Ind_Max").Value
            If Not pDBRecSet.Fields("FreqMaxUnEng").Value Is System.DBNull.Value Then psngFreqLimit = pDBRecSet.Fields("FreqMaxUnEng").Value
        End If

        pDBRecSet.Close()

        'Verificar se a Cópia é de freqüência.Neste caso somente colar para 
        'canais de 1 a 4
        If pintTypeSensor = 16 Then
            ' A type 16 source may only go to channels 1 to 4. For example, pasting onto channel 6
            ' shows the message and exits returning False, while pasting onto channel 3 goes
            ' ahead.
            If pintCanalConfig > 4 Then
                If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Desta forma não é possível colar para o canal " & pintCanalConfig & " .Esta operação será abortada.", MsgBoxStyle.Information) = MsgBoxResult.Ok Then Exit Function
            End If
        Else
            pstrQuery = "SELECT * FROM " & pEquiesq & "_Config ;"
        End If

        ' Only the target channel's row is selected and edited. If that row does not exist,
        ' nothing is written to _Config, but the function still goes on to the alarms.
        pstrQuery = "SELECT * FROM " & pEquiesq & "_Config WHERE IndexCanal = " & pintCanalConfig & ";"
        pDBRecSet = gdbTrab.OpenRecordset(pstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not pDBRecSet.EOF Then
            pDBRecSet.Edit()

            pDBRecSet.Fields("TipoSensor").Value = pintTypeSensor
            pDBRecSet.Fields("Offset").Value = psngOffset
            pDBRecSet.Fields("PDecimal").Value = pintDecimalPositio
            pDBRecSet.Fields("Ind_Min").Value = psngMinInd
            pDBRecSet.Fields("Ind_Max").Value = psngMaxInd
            pDBRecSet.Fields("FreqMaxUnEng").Value = psngFreqLimit

            pDBRecSet.Update(, False)
            pDBRecSet.MoveNext()
        End If

        pDBRecSet.Close()

        'COLA A ALARM CONFIG
        Dim pCboAlarme As Int16
        Dim pCboAlmCond As Int16
        Dim pstrQuery1 As String
        Dim pDBRecSet1 As DAO.Recordset

        ' Reads both alarms of the source channel, then writes them to the same alarm numbers on
        ' the target channel only.
        For pCboAlarme = 1 To 2
            pstrQuery1 = "SELECT * FROM " & pEquiesq & "_Alarm WHERE IndexCanal = " & Me.fintCanalCopiadoWUC712 & " and Alarme = " & pCboAlarme & ";"
            pDBRecSet1 = gdbTrab.OpenRecordset(pstrQuery1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not pDBRecSet1.EOF Then

                If Not pDBRecSet1.Fields("Histerese").Value Is System.DBNull.Value Then psngVlStatusAcion(pCboAlarme) = pDBRecSet1.Fields("Histerese").Value
                If Not pDBRecSet1.Fields("Cond_Alarme").Value Is System.DBNull.Value Then pAlarmeCondicao(pCboAlarme) = pDBRecSet1.Fields("Cond_Alarme").Value
                If Not pDBRecSet1.Fields("Espera").Value Is System.DBNull.Value Then psngVlEspera(pCboAlarme) = pDBRecSet1.Fields("Espera").Value
                If Not pDBRecSet1.Fields("SetPoint").Value Is System.DBNull.Value Then psngVlStatus(pCboAlarme) = pDBRecSet1.Fields("SetPoint").Value
            End If

            pDBRecSet1.Close()
        Next

        'Coloca o valor do campo do type config alarme no banco de dados
        Dim pTotalCan As Integer
        pTotalCan = MCO_FunInt_GetTotalInput(pEqIndex)
        Dim pCanAlarme As Int16
        pCanAlarme = 0

        For pCboAlarme = 1 To 2
            pstrQuery1 = "SELECT * FROM " & pEquiesq & "_Alarm WHERE IndexCanal = " & pintCanalConfig & " and Alarme = " & pCboAlarme & ";"
            pDBRecSet1 = gdbTrab.OpenRecordset(pstrQuery1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not pDBRecSet1.EOF Then
                pDBRecSet1.Edit()

                pDBRecSet1.Fields("Histerese").Value = psngVlStatusAcion(pCboAlarme)
                pDBRecSet1.Fields("Cond_Alarme").Value = pAlarmeCondicao(pCboAlarme)
                pDBRecSet1.Fields("Espera").Value = psngVlEspera(pCboAlarme)
                pDBRecSet1.Fields("SetPoint").Value = psngVlStatus(pCboAlarme)

                pDBRecSet1.Update(, False)
            End If

            pDBRecSet1.Close()
        Next

        ' Reached after both the configuration and the alarm tables have been processed.
        FunBlnColarCanal = 1

    End Function

    Private Sub MnuWUC712_CopyPaste_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWUC712_CopyPaste.Opening

    End Sub

    ''' <summary>
    ''' Adds a screen under the animation node. The tree child, the gstrucPropTela entry, the
    ''' properties dialog, the screen form and the TelasDef row all share one new index, the current
    ''' child count.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        If trwWUC712Config.SelectedNode.Name.StartsWith("nAnima") = False Then
            Exit Sub
        End If

        Dim pNodeTela As TreeNode
        Dim pNodeTelaParent As TreeNode
        Dim pTelaProp As Integer
        Dim pstrTelaProp As String

        pNodeTela = trwWUC712Config.SelectedNode
        pNodeTelaParent = pNodeTela.Parent

        ' With three screens (indexes 0 to 2), the new index is 3, so the new node sits at
        ' position 3 and is named Tela_3.
        pTelaProp = pNodeTela.Nodes.Count
        ' The node's text is the first free "Tela n" name from GiveNameTela, searched upward from
        ' the new index.
        pstrTelaProp = GiveNameTela(pTelaProp)

        pNodeTela.Nodes.Add(pstrTelaProp)
        pNodeTela.Nodes.Item(pTelaProp).Name = "Tela_" & pTelaProp
        pNodeTela.ExpandAll()

        ' ReDim Preserve keeps the existing entries and raises the upper bound to the new index,
        ' so the array length matches the number of screen nodes.
        ReDim Preserve gstrucPropTela(pTelaProp)
        gstrucPropTela(pTelaProp).sstrNomeTela = pstrTelaProp

        ' ginSelectScreeen is set to the new index before the modal dialog opens.
        ginSelectScreeen = pTelaProp

        frmScreenPropriedade.txtName.Text = pstrTelaProp
        frmScreenPropriedade.fintIndex = pTelaProp
        ' ShowDialog blocks until the properties dialog closes. The name and description are read
        ' from gstrucPropTela only after that.
        frmScreenPropriedade.ShowDialog()

        gstrucPropTela(pTelaProp).frmTela = New frmScreen()
        gstrucPropTela(pTelaProp).frmTela.Name = "Tela_" & pTelaProp
        gstrucPropTela(pTelaProp).frmTela.Text = gstrucPropTela(pTelaProp).sstrNomeTela
        gstrucPropTela(pTelaProp).frmTela.Show()
        ' Indice is written as a quoted value. Single quotes in the name and description are
        ' doubled so that each SQL string literal stays intact.
        gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & pTelaProp & "','" & Replace(gstrucPropTela(pTelaProp).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(pTelaProp).sstrDescTela, "'", "''") & "' );")

        ' The main form is told about the change only when a file has been opened or saved.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub

    ''' <summary>
    ''' Returns the first name "Tela i", for i from pintTelaProp up to 200, that no TelasDef row
    ''' uses. For example, starting from 3 with "Tela 3" taken and "Tela 4" free, it returns "Tela
    ''' 4". If every name up to 200 is taken, the loop ends without a Return and the String result
    ''' is Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim dummyTela As String
        Dim pstrTmpNomeTela As String
        Dim i As Integer
        Dim strQuery As String
        Dim rsDB As DAO.Recordset

        For i = pintTelaProp To 200
            dummyTela = "Tela " & i
            strQuery = "SELECT * FROM TelasDef WHERE Nome = '" & dummyTela & "' ; "
            rsDB = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' EOF straight after opening means no row has this name.
            If rsDB.EOF Then
                pstrTmpNomeTela = dummyTela
                rsDB.Close()
                Return pstrTmpNomeTela
            End If

            rsDB.Close()
        Next
    End Function

    ''' <summary>
    ''' Reopens the properties dialog for the selected screen, then shows or recreates its form and
    ''' rewrites its TelasDef row, identified by the node's position.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If trwWUC712Config.SelectedNode.Name.StartsWith("Tela") = False Then
            Exit Sub
        End If

        Dim pNodeTela As TreeNode
        Dim pNodeTelaParent As TreeNode
        Dim pTelaProp As Integer
        Dim pstrTelaProp As String

        pNodeTela = trwWUC712Config.SelectedNode
        pNodeTelaParent = pNodeTela.Parent

        pTelaProp = pNodeTela.Index

        frmScreenPropriedade.txtName.Text = gstrucPropTela(pTelaProp).sstrNomeTela
        frmScreenPropriedade.fintIndex = pTelaProp
        frmScreenPropriedade.ShowDialog()
        ginSelectScreeen = pTelaProp

        ' Screen forms are found by their name, Tela_ plus the index. If none is open, a new
        ' frmScreen replaces the stored one and is shown.
        If Not MGE_CheckIsFormOpened(gstrucPropTela(pTelaProp).frmTela.Name) Then
            gstrucPropTela(pTelaProp).frmTela = New frmScreen()
            gstrucPropTela(pTelaProp).frmTela.Show()
        Else
            gstrucPropTela(pTelaProp).frmTela.Focus()
        End If

        gstrucPropTela(pTelaProp).frmTela.Text = gstrucPropTela(pTelaProp).sstrNomeTela
        gstrucPropTela(pTelaProp).frmTela.Name = "Tela_" & pTelaProp
        ' The WHERE clause matches the same index, so the row keeps its Indice and takes the name
        ' and description now held in gstrucPropTela.
        gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & pTelaProp & "', Nome = '" & Replace(gstrucPropTela(pTelaProp).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(pTelaProp).sstrDescTela, "'", "''") & "'  WHERE Indice = " & pTelaProp & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected screen and closes up the gap, so that tree positions, gstrucPropTela
    ''' indexes and Indice values in the database stay aligned from zero.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If trwWUC712Config.SelectedNode.Name.StartsWith("Tela") = False Then
            Exit Sub
        End If

        Dim pNodeTela As TreeNode
        Dim pNodeTelaParent As TreeNode
        Dim pTelaProp As Integer
        Dim pstrTelaProp As String
        Dim i As Int16

        pNodeTela = trwWUC712Config.SelectedNode
        pTelaProp = pNodeTela.Index
        ' pTelaProp is read before the node is removed. The remaining screen nodes then move up
        ' one position, matching the array shift below.
        pNodeTela.Remove()

        ' The removed screen's form is closed before its array entry is overwritten.
        gstrucPropTela(pTelaProp).frmTela.Close()

        ' pTelasAnt refers to the same array, not a copy, so the shift reads and writes one array.
        ' Because element i+1 is read before it is overwritten, the values stay correct. Example:
        ' screens 0 to 3 with 1 deleted become [0, 2, 3, 3].
        Dim pTelasAnt As Object = gstrucPropTela

        For i = 0 To gstrucPropTela.Length - 1

            If i >= pTelaProp Then

                If i <> gstrucPropTela.Length - 1 Then
                    gstrucPropTela(i) = pTelasAnt(i + 1)
                End If
            End If
        Next

        'Vamos tirar a última move
        pTelasAnt = gstrucPropTela
        Dim vlast As Int16
        ' The new upper bound is one below the old last index. Continuing the example, length 4
        ' gives 2, so [0, 2, 3] is kept. Deleting the only screen gives -1, an empty array.
        vlast = pTelasAnt.Length - 2
        ' Erase clears only the variable. pTelasAnt still holds the shifted array, from which the
        ' new one is filled.
        Erase gstrucPropTela
        ReDim gstrucPropTela(vlast)

        For i = 0 To gstrucPropTela.Length - 1
            gstrucPropTela(i) = pTelasAnt(i)

            ' Every form, closed ones included, is renamed to "Tela_" plus its new index, because
            ' forms are looked up by that name.
            If Not gstrucPropTela(i).frmTela Is Nothing Then
                gstrucPropTela(i).frmTela.Name = "Tela_" & i
            End If
        Next
        pTelasAnt = Nothing

        'Deletar a Propriedade da tela e seu coontrole
        gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & pTelaProp & "; ")
        gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & pTelaProp & " ; ")
        ' Higher indexes are shifted down by one only after both deletes. Otherwise the row moved
        ' into the deleted index would be deleted as well.
        gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & pTelaProp & "; ")
        gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & pTelaProp & " ; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub

    ''' <summary>
    ''' Acts on the selected node without checking its kind. The context menu enables Run only for a
    ''' screen node that is not running while online.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim pNodeTela As TreeNode
        Dim pNodeTelaParent As TreeNode
        Dim pTelaProp As Integer
        Dim pstrTelaProp As String

        pNodeTela = trwWUC712Config.SelectedNode
        pTelaProp = pNodeTela.Index
        gstrucPropTela(pTelaProp).run = True
        ' The marker is appended to the node text. Stop restores the text from sstrNomeTela
        ' instead of trimming the marker off.
        pNodeTela.Text = pNodeTela.Text & " [Running]"

        ' Run is stored as -1 while the screen runs and 0 once it is stopped.
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & pTelaProp & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        ' Sub_RunAnimation is called last, after the flag, the tree text and the database row have
        ' all been updated.
        Call Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Mirrors Run: it clears the run flag, restores the plain screen name on the node, stores 0
    ''' and calls Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim pNodeTela As TreeNode
        Dim pNodeTelaParent As TreeNode
        Dim pTelaProp As Integer
        Dim pstrTelaProp As String

        pNodeTela = trwWUC712Config.SelectedNode
        pTelaProp = pNodeTela.Index
        gstrucPropTela(pTelaProp).run = False
        pNodeTela.Text = gstrucPropTela(pTelaProp).sstrNomeTela

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & pTelaProp & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(False)
    End Sub
End Class
