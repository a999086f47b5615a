' Builds a working copy of one equipment's configuration and shows device details on this form.
' Two setup routines copy one fixed equipment row from gdbConst into the Equipamento table of
' gdbTrab. They read that row back to get its Nome and derive table names from it. They then fill
' or copy those tables and enable the main form's menus; the upload routine goes on to open the
' WED701 forms and start a rule upload. Two tab handlers take the selected node of trwGate and
' fill the device panel from typDataCurrent: row 0 supplies IP, MAC, mask, serial, firmware and
' ID, and the row for the current tab supplies that port's serial settings. Option Compare Text
' makes string comparisons here ignore case, so a node named "c3" is handled like "C3".
Option Compare Text
Imports DAO
Partial Friend Class frmWGE701
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a new configuration for equipment ID 26, version 1. The Nome read back from gdbTrab
    ''' after the copy names the working tables. Config gets one row per analog input, and Alarm
    ''' gets one row per input and alarm. Then the Modbus table and two screen-definition tables are
    ''' copied from gdbConst into Trab.mdb, and the main form is enabled and shown.
    ''' </summary>
    Public Sub Sub_IniciaNovaConfiguracaoWUC712()
        '-------------------------------------------------------------------------------
        ' Inicializa as configurações
        '-------------------------------------------------------------------------------

        Dim objDBTabProp As DAO.Recordset
        Dim objDBTabTrab As DAO.Recordset

        Dim strUFE As String
        Dim strDescrEquip As String
        Dim strUFA_Config As String


        strUFE = String.Empty
        strDescrEquip = String.Empty
        strUFA_Config = String.Empty
        Dim strUFA_Process As String = String.Empty


        '-------------------------------------------------------------------------------
        ' Carrega tabela Equipamento e descrição do equipamento escolhido
        '-------------------------------------------------------------------------------
        strUFE = "SELECT * FROM Equipamento WHERE ID = 26 AND Versao = 1 ; "
        ' There is no EOF check on this SELECT, so the row with ID 26 and Versao 1 must exist in
        ' gdbConst, or reading Nome fails.
        objDBTabProp = gdbConst.OpenRecordset(strUFE, DAO.RecordsetTypeEnum.dbOpenDynaset)
        strDescrEquip = CStr(objDBTabProp.Fields("Nome").Value)
        Dim strDescricao As String = CStr(objDBTabProp.Fields("Descricao").Value)
        objDBTabTrab = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Only the current record, the first one after opening, is removed before the new row is
        ' added; with an empty table nothing is deleted.
        If Not objDBTabTrab.EOF Then
            objDBTabTrab.Delete()
        End If
        objDBTabTrab.AddNew()
        ' EqIndex is always 1, while EqId, Nome, Descricao and Versao are copied from the gdbConst
        ' row.
        objDBTabTrab.Fields("EqIndex").Value = 1
        objDBTabTrab.Fields("EqId").Value = objDBTabProp.Fields("Id").Value
        objDBTabTrab.Fields("Nome").Value = objDBTabProp.Fields("Nome").Value
        objDBTabTrab.Fields("Descricao").Value = objDBTabProp.Fields("Descricao").Value
        objDBTabTrab.Fields("Versao").Value = objDBTabProp.Fields("Versao").Value
        objDBTabTrab.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        objDBTabTrab.Close()
        objDBTabProp.Close()
        ' Clears the name so that the caption and table names below come only from what gdbTrab
        ' holds after the write.
        strDescrEquip = Nothing

        '-------------------------------------------------------------------------------
        ' Carrega tabela Equipamento e seleciona o equipamento habilitado
        '-------------------------------------------------------------------------------
        objDBTabTrab = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim shtEQId As Short
        ' Reads the first Equipamento row of gdbTrab. If the table is empty, shtEQId stays 0 and
        ' the name stays Nothing, and & turns that into an empty string, so the caption reads
        ' "Equipamento - []".
        If Not objDBTabTrab.EOF Then
            shtEQId = objDBTabTrab.Fields("EqId").Value
            strDescrEquip = objDBTabTrab.Fields("Nome").Value.ToString
        End If
        frmMain.Text = "Equipamento - [" & strDescrEquip & "]"
        objDBTabTrab.Close()


        Dim shtCanalLidoAtual As Short
        Dim shtQtdeAnaEntradas As Short
        Dim shtQtdeAlarmesCanal As Short


        ' Looks up the channel and alarm counts for that id in gdbConst. With no match both stay 0
        ' and the loops below add no rows.
        strUFE = "SELECT * FROM Equipamento WHERE Id = " & shtEQId & ";"
        objDBTabProp = gdbConst.OpenRecordset(strUFE, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not objDBTabProp.EOF Then
            shtQtdeAnaEntradas = objDBTabProp.Fields("QtdeAnaEntradas").Value
            shtQtdeAlarmesCanal = objDBTabProp.Fields("QtdeAlarmesCanal").Value
        End If
        objDBTabProp.Close()


        ' Table names are built from Nome. For example, Nome "ABC" gives ABC_Config, ABC_Alarm and
        ' ABC_Modbus. The brackets in the DELETE statements let such names contain spaces.
        Dim strTabConfigTrab As String = strDescrEquip & "_Config"
        Dim strTabAlarmCamposTrab As String = strDescrEquip & "_Alarm"
        Dim strTabModbusTrab As String = strDescrEquip & "_Modbus"

        '-------------------------------------------------------------------------------
        ' Exclui os registros da tabela de configuração e monta um novo
        '-------------------------------------------------------------------------------
        strUFE = "DELETE * FROM [" & strTabConfigTrab & "] ;"
        ' Empties the working config table before it is rebuilt, so repeated calls do not pile up
        ' rows.
        gdbTrab.Execute(strUFE)

        Dim objDBTabConfig As DAO.Recordset

        Try
            objDBTabConfig = gdbTrab.OpenRecordset(strTabConfigTrab, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Catch ex As Exception
        End Try

        ' Adds one row per analog input with only IndexCanal set; for example, QtdeAnaEntradas = 8
        ' gives IndexCanal 1 to 8, and other fields keep their table defaults.
        For shtCanalLidoAtual = 1 To shtQtdeAnaEntradas
            objDBTabConfig.AddNew()
            objDBTabConfig.Fields("IndexCanal").Value = shtCanalLidoAtual
            objDBTabConfig.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        Next

        objDBTabConfig.Close()

        strUFE = "DELETE * FROM [" & strTabAlarmCamposTrab & "] ;"
        gdbTrab.Execute(strUFE)

        '-------------------------------------------------------------------------------
        ' Inicializa os dados da tabela AlarmCampos
        '-------------------------------------------------------------------------------
        Dim objDBTabAlarm As DAO.Recordset
        objDBTabAlarm = gdbTrab.OpenRecordset(strTabAlarmCamposTrab, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim shtNrAlarme As Object

        ' The nested loops add one row per channel and alarm. For example, 8 inputs with 4 alarms
        ' each give 32 rows, from (1,1), (1,2) up to (8,4).
        For shtCanalLidoAtual = 1 To shtQtdeAnaEntradas
            For shtNrAlarme = 1 To shtQtdeAlarmesCanal
                objDBTabAlarm.AddNew()
                objDBTabAlarm.Fields("IndexCanal").Value = shtCanalLidoAtual
                objDBTabAlarm.Fields("Alarme").Value = shtNrAlarme
                objDBTabAlarm.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            Next
        Next

        objDBTabAlarm.Close()

        ' The Modbus table is copied rather than rebuilt. The call uses the same name for source
        ' and target, passes gdbConst and gdbTrab, and names the database path and Trab.mdb.
        Call ModSub_CopiaTabela(strTabModbusTrab, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabModbusTrab)
        Dim intCount As Short
        ' Pass 1 copies TelaControleDef and pass 2 copies TelasDef, each under the same name in
        ' Trab.mdb.
        For intCount = 1 To 2


            Dim tabelaorigem As String = ""

            If intCount = 1 Then
                tabelaorigem = "TelaControleDef"
            Else
                tabelaorigem = "TelasDef"
            End If
            Call ModSub_CopiaTabela(tabelaorigem, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", tabelaorigem)

        Next intCount

        '-------------------------------------------------------------------------------
        ' Ajusta os parâmetros do form
        '-------------------------------------------------------------------------------
        frmMain.stBarLblEquip.Text = strDescrEquip
        ' The main form gets the untitled document title and its start menus. The file is marked
        ' open and gintFlagControl is reset to 0 before mnuConfiguracao is adjusted and the form
        ' is shown.
        frmMain.stBarTitle.Text = gcstDNUntitled
        frmMain.Sub_EnableMenusStart(True)
        gobjFileStatus.FileOpened = True
        gintFlagControl = 0
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

        '-------------------------------------------------------------------------------
        ' Apresenta o formulário de Configuração do canal de entrada
        '-------------------------------------------------------------------------------
        frmMain.Show()

    End Sub
    ''' <summary>
    ''' Prepares gdbTrab for equipment ID 21, version 1, the same way as
    ''' Sub_IniciaNovaConfiguracaoWUC712, but it copies the _Comm and _Config tables instead of
    ''' building them. It then stamps time windows on rules 1 to 4, opens the WED701 forms and
    ''' starts a rule upload with the wait cursor on.
    ''' </summary>
    Private Sub Sub_UploadWED701FromWGE701()
        Dim objDBTabProp As DAO.Recordset
        Dim objDBTabTrab As DAO.Recordset

        Dim strUFE As String
        Dim strDescrEquip As String
        Dim strUFA_Config As String

        strUFE = String.Empty
        strDescrEquip = String.Empty
        strUFA_Config = String.Empty
        Dim strUFA_Process As String = String.Empty


        '-------------------------------------------------------------------------------
        ' Carrega tabela Equipamento e descrição do equipamento escolhido
        '-------------------------------------------------------------------------------

        strUFE = "SELECT * FROM Equipamento WHERE ID = 21 AND Versao = 1 ; "
        ' As in the routine above, the row with ID 21 and Versao 1 must exist, since Nome is read
        ' without an EOF check.
        objDBTabProp = gdbConst.OpenRecordset(strUFE, DAO.RecordsetTypeEnum.dbOpenDynaset)
        strDescrEquip = CStr(objDBTabProp.Fields("Nome").Value)
        Dim strDescricao As String = CStr(objDBTabProp.Fields("Descricao").Value)
        objDBTabTrab = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not objDBTabTrab.EOF Then
            objDBTabTrab.Delete()
        End If
        objDBTabTrab.AddNew()
        objDBTabTrab.Fields("EqIndex").Value = 1
        objDBTabTrab.Fields("EqId").Value = objDBTabProp.Fields("Id").Value
        objDBTabTrab.Fields("Nome").Value = objDBTabProp.Fields("Nome").Value
        objDBTabTrab.Fields("Descricao").Value = objDBTabProp.Fields("Descricao").Value
        objDBTabTrab.Fields("Versao").Value = objDBTabProp.Fields("Versao").Value
        objDBTabTrab.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        objDBTabTrab.Close()
        objDBTabProp.Close()
        ' The values from gdbConst are dropped; the Nome read back from gdbTrab below drives
        ' everything that follows.
        strDescrEquip = Nothing

        '-------------------------------------------------------------------------------
        ' Carrega tabela Equipamento e seleciona o equipamento habilitado
        '-------------------------------------------------------------------------------
        objDBTabTrab = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim shtEQId As Short
        ' Takes the first row of gdbTrab's Equipamento. If there is none, shtEQId stays 0 and the
        ' whole copy-and-stamp block below is skipped.
        If Not objDBTabTrab.EOF Then
            shtEQId = objDBTabTrab.Fields("EqId").Value
            strDescrEquip = objDBTabTrab.Fields("Nome").Value.ToString
        End If
        frmMain.Text = "Equipamento - [" & strDescrEquip & "]"
        objDBTabTrab.Close()

        '-------------------------------------------------------------------------------
        ' Configura novos dados de tempo em uploads de configuração, dado um signoficado
        '   independente da data do sistema no controlador do módulo
        '-------------------------------------------------------------------------------

        If shtEQId = 21 Then

            ' Only equipment 21 gets here. The copies use its Nome for both source and target
            ' names, so Nome "ABC" copies ABC_Comm and ABC_Config.
            Dim strTabCommTrab As String = strDescrEquip & "_Comm"
            Dim strTabConfigTrab As String = strDescrEquip & "_Config"

            Call ModSub_CopiaTabela(strTabCommTrab, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabCommTrab)
            Call ModSub_CopiaTabela(strTabConfigTrab, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabConfigTrab)


            ' Each of rules 1 to 4 gets a five-hour window from now, e.g. at 14:00 the start is
            ' 14:00 and the end 19:00. Hora_Final keeps the full date and time, and Data_Final takes
            ' the date of that end time, so from 19:00 on both fall on the next day.
            Dim tsdiffence As TimeSpan = New TimeSpan(5, 0, 0)
            ' The query is built from Nome and the rule number, for example "Regra = 3". Only the
            ' first matching row is edited, and a rule with no row is skipped.
            For i As Short = 1 To 4
                Dim SQL As String = "SELECT * FROM " & strDescrEquip & "_Config WHERE Regra = " & i & " ;"
                Dim setdb As DAO.Recordset = Nothing
                setdb = gdbTrab.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not setdb.EOF Then
                    setdb.Edit()
                    ' Data_Inicial gets today's date with a zero time, while Hora_Inicial gets the
                    ' current date and time.
                    setdb.Fields("Data_Inicial").Value = System.DateTime.Today
                    setdb.Fields("Hora_Inicial").Value = Now
                    setdb.Fields("Data_Final").Value = (Now + tsdiffence).Date
                    setdb.Fields("Hora_Final").Value = Now + tsdiffence
                    setdb.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                End If
                setdb.Close()

            Next
        End If

        Dim intCount As Short
        ' Copies TelaControleDef and then TelasDef into Trab.mdb, as in the routine above.
        For intCount = 1 To 2


            Dim tabelaorigem As String = ""

            If intCount = 1 Then
                tabelaorigem = "TelaControleDef"
            Else
                tabelaorigem = "TelasDef"
            End If
            Call ModSub_CopiaTabela(tabelaorigem, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", tabelaorigem)

        Next intCount


        '-------------------------------------------------------------------------------
        ' Ajusta os parâmetros do form
        '-------------------------------------------------------------------------------
        frmMain.stBarLblEquip.Text = strDescrEquip
        frmMain.stBarTitle.Text = gcstDNUntitled
        frmMain.Sub_EnableMenusStart(True)
        gobjFileStatus.FileOpened = True
        gintFlagControl = 0
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

        '-------------------------------------------------------------------------------
        ' Apresenta o formulário de Configuração do canal de entrada
        '-------------------------------------------------------------------------------
        frmMain.Show()
        ' The status bar label set to Nome above is replaced here with gstrEquip.
        frmMain.stBarLblEquip.Text = gstrEquip
        frmMain.Sub_EnableMenusStart(True)
        gobjFileStatus.FileOpened = True

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' These connection globals are set before the WED701 forms are shown and before the upload
        ' call below runs.
        gintENPort = 6342
        gbytTipoConexao = 2

        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

        '  Abre formulário para configuração das regras de uso da WED701
        frmWED701_Explorer.Show()
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        ' Grava o número de IP padrão da Central 700 no BD do sistema 
        Call Sub_SaveIPtoDB(gstrIPAddress, gstrMask)
        ' Inicializa as configurações 
        frmWED701_Comm.Show()
        ' Puts the comm form on its tabDownUpl page before FunBlnUplConfigRegras runs.
        frmWED701_Comm.tabComm.SelectedTab = frmWED701_Comm.tabDownUpl

        ' The wait cursor is on for the whole application while FunBlnUplConfigRegras runs and is
        ' cleared after it returns. Its Boolean result is not used.
        Application.UseWaitCursor = True

        Call frmWED701_Comm.FunBlnUplConfigRegras()
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Fills the device panel for the selected tree node and the current tab. It does the same as
    ''' tabModbus_SelectedPageChanged but without its Try, without the ID 35 offset field, and
    ''' without ID 33 in the page check.
    ''' </summary>
    Private Sub tabModbus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strNode As String
        Dim intIndexNode As Short

        noSelected = Me.trwGate.SelectedNode
        strNode = noSelected.Name

        ' A node name such as "C3" selects device 3: Mid takes the text after the first character
        ' and converts it to Short. Names that do not start with C or c show the logo instead.
        If Mid(strNode, 1, 1) = "C"c Then
            intIndexNode = Mid(strNode, 2)
            gintIndexNode = intIndexNode
            ' The selected page's Tag picks both the port row of typDataCurrent and the index into
            ' the fcmb, ftxt and fnUD control arrays, so each page's Tag must convert to a number.
            Dim tabIndex As Short = tabModbus.SelectedTabPage.Tag
            Me.txtIPAddress.Text = typDataCurrent(0, intIndexNode).IP
            Me.txtMacAddress.Text = typDataCurrent(0, intIndexNode).Mac
            Me.txtMask.Text = typDataCurrent(0, intIndexNode).Mask
            Me.txtSerialShow.Text = typDataCurrent(0, intIndexNode).serial
            ' Firmware is shown as V followed by Major.Minor.Revision; for example, 1, 2 and 0
            ' give "V1.2.0".
            Me.lblFirmVersionShow.Text = "V" & typDataCurrent(0, intIndexNode).FirmV.Major & "." & typDataCurrent(0, intIndexNode).FirmV.Minor & "." & typDataCurrent(0, intIndexNode).FirmV.Revision

            Me.fcmbBR(tabIndex).SelectedIndex = typDataCurrent(tabIndex, intIndexNode).BR
            Me.ftxtTimeOut(tabIndex).Text = typDataCurrent(tabIndex, intIndexNode).TimeOut
            Me.fcmbParidade(tabIndex).SelectedIndex = typDataCurrent(tabIndex, intIndexNode).Parity
            Me.fnUDEndInit(tabIndex).Value = typDataCurrent(tabIndex, intIndexNode).EndInit
            Me.fnUDEndFinal(tabIndex).Value = typDataCurrent(tabIndex, intIndexNode).EndFinal
            Me.fcmbFlagByPass(tabIndex).SelectedIndex = typDataCurrent(tabIndex, intIndexNode).FlagByPass

            Me.picLogo.Visible = False
            Me.gbDevice.Visible = True
            ' For ID 20, pages 1 to 3 are shown only when just one page is visible. For other IDs
            ' they are hidden only when all four are visible, so selecting again leaves them as
            ' they are.
            If typDataCurrent(0, intIndexNode).ID = 20 Then
                If GetNumberOfTabVisible() = 1 Then
                    tabModbus.TabPages(1).PageVisible = True
                    tabModbus.TabPages(2).PageVisible = True
                    tabModbus.TabPages(3).PageVisible = True
                End If
                lblfaixaEnd.Visible = True
                nUDEndInit_C1.Visible = True
                Label16.Visible = True
                nUDEndFinal_C1.Visible = True
            Else
                If GetNumberOfTabVisible() = 4 Then
                    tabModbus.TabPages(1).PageVisible = False
                    tabModbus.TabPages(2).PageVisible = False
                    tabModbus.TabPages(3).PageVisible = False
                End If
                lblfaixaEnd.Visible = False
                nUDEndInit_C1.Visible = False
                Label16.Visible = False
                nUDEndFinal_C1.Visible = False
            End If
        Else
            Me.picLogo.Visible = True
            Me.gbDevice.Visible = False
        End If

        ' This check runs for every node. When the node is not a C node, intIndexNode is still 0,
        ' so typDataCurrent(0, 0).ID decides whether cmdUploadConfig is shown.
        If typDataCurrent(0, intIndexNode).ID = 21 Then
            cmdUploadConfig.Visible = True
        Else
            cmdUploadConfig.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Opens the interfaces form modally; this handler returns only after that form is closed.
    ''' </summary>
    Private Sub cmdInterfaces_Click(sender As Object, e As EventArgs) Handles cmdInterfaces.Click
        frmWGE701_Interfaces.ShowDialog()
    End Sub

    ''' <summary>
    ''' This handler and the next four are bound with Handles but have empty bodies, so their events
    ''' do nothing.
    ''' </summary>
    Private Sub txtIPAddress_TextChanged_1(sender As Object, e As EventArgs) Handles txtIPAddress.TextChanged

    End Sub
    Private Sub txtMask_TextChanged_1(sender As Object, e As EventArgs) Handles txtMask.TextChanged

    End Sub
    Private Sub txtGateway_TextChanged(sender As Object, e As EventArgs) Handles txtGateway.TextChanged

    End Sub
    Private Sub PanelControl3_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl3.Paint

    End Sub
    Private Sub tabModbus_Click(sender As Object, e As EventArgs) Handles tabModbus.Click

    End Sub
    ''' <summary>
    ''' Runs when another tab page is selected and fills the panel for that page's port. All of it
    ''' sits in a Try with an empty Catch, so an error stops the update quietly and leaves the
    ''' controls as far as they got. One such error is a node name whose tail is not a number.
    ''' </summary>
    Private Sub tabModbus_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabModbus.SelectedPageChanged
        Dim strNode As String
        Dim intIndexNode As Short


        Try
            noSelected = trwGate.SelectedNode
            strNode = noSelected.Name


            If Mid(strNode, 1, 1) = "C" Then
                intIndexNode = Mid(strNode, 2)
                gintIndexNode = intIndexNode
                Dim tabIndex As Short = tabModbus.SelectedTabPage.Tag
                Me.txtIPAddress.Text = typDataCurrent(0, intIndexNode).IP
                Me.txtMacAddress.Text = typDataCurrent(0, intIndexNode).Mac
                Me.txtMask.Text = typDataCurrent(0, intIndexNode).Mask
                Me.txtSerialShow.Text = typDataCurrent(0, intIndexNode).serial
                Me.lblFirmVersionShow.Text = "V" & typDataCurrent(0, intIndexNode).FirmV.Major & "." & typDataCurrent(0, intIndexNode).FirmV.Minor & "." & typDataCurrent(0, intIndexNode).FirmV.Revision

                Me.fcmbBR(tabIndex).SelectedIndex = typDataCurrent(tabIndex, intIndexNode).BR
                Me.ftxtTimeOut(tabIndex).Text = typDataCurrent(tabIndex, intIndexNode).TimeOut
                Me.fcmbParidade(tabIndex).SelectedIndex = typDataCurrent(tabIndex, intIndexNode).Parity
                Me.fnUDEndInit(tabIndex).Value = typDataCurrent(tabIndex, intIndexNode).EndInit
                Me.fnUDEndFinal(tabIndex).Value = typDataCurrent(tabIndex, intIndexNode).EndFinal
                Me.fcmbFlagByPass(tabIndex).SelectedIndex = typDataCurrent(tabIndex, intIndexNode).FlagByPass

                ' The offset field is shown only for ID 35; other IDs hide it and leave
                ' fnUDOffsetCmd unchanged.
                If typDataCurrent(0, intIndexNode).ID = 35 Then
                    ' For ID 35 the port's stored OffsetCmd is shown in fnUDOffsetCmd for this
                    ' tab, like the values above.
                    fnUDOffsetCmd(tabIndex).Value = typDataCurrent(tabIndex, intIndexNode).OffsetCmd
                    lblOffsetCmd.Visible = True
                    nUDOffset_cmd.Visible = True
                Else
                    lblOffsetCmd.Visible = False
                    nUDOffset_cmd.Visible = False
                End If

                Me.picLogo.Visible = False
                Me.gbDevice.Visible = True
                ' IDs 20 and 33 get the extra pages and the address range fields. Every other ID
                ' has them hidden, with the same visible-count checks as in
                ' tabModbus_SelectedIndexChanged.
                If typDataCurrent(0, intIndexNode).ID = 20 Or typDataCurrent(0, intIndexNode).ID = 33 Then
                    If GetNumberOfTabVisible() = 1 Then
                        tabModbus.TabPages(1).PageVisible = True
                        tabModbus.TabPages(2).PageVisible = True
                        tabModbus.TabPages(3).PageVisible = True
                    End If

                    lblfaixaEnd.Visible = True
                    nUDEndInit_C1.Visible = True
                    Label16.Visible = True
                    nUDEndFinal_C1.Visible = True
                Else
                    If GetNumberOfTabVisible() = 4 Then
                        tabModbus.TabPages(1).PageVisible = False
                        tabModbus.TabPages(2).PageVisible = False
                        tabModbus.TabPages(3).PageVisible = False
                    End If
                    lblfaixaEnd.Visible = False
                    nUDEndInit_C1.Visible = False
                    Label16.Visible = False
                    nUDEndFinal_C1.Visible = False
                End If
            Else
                Me.picLogo.Visible = True
                Me.gbDevice.Visible = False
            End If

            ' As in the handler above, a non-C node leaves the index at 0, so typDataCurrent(0,
            ' 0).ID controls cmdUploadConfig.
            If typDataCurrent(0, intIndexNode).ID = 21 Then
                cmdUploadConfig.Visible = True
            Else
                cmdUploadConfig.Visible = False
            End If
        Catch ex As Exception
        End Try


    End Sub
End Class
