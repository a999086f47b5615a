' Lets the user choose an equipment model, records that choice in the working database, and then
' prepares the working tables and opens the matching editor form. SubInitializefrmSelectEquip
' fills the two pickers through Sub_LoadCombobox. When gintFlagControl is 1 it also restores the
' saved tag and dates and locks the selection. A change in either picker looks up the name and
' version in gdbConst and writes the single Equipamento row of gdbTrab, then enables cmdFechar.
' cmdFechar_Click reads that row back, so a selection must be made before it is pressed. It then
' rebuilds or copies the per-equipment tables when gintFlagControl is 0, updates frmMain and the
' shared globals, closes this form and shows the editor for the chosen Id.
Option Compare Text
#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.DBNull
Imports System.Windows.Forms
Imports System.Windows.Forms.Form
Imports System.Data
#End Region

''' <summary>
''' Modal equipment picker. Its state lives in the controls, in the globals it writes (gstrEquip,
''' gstrArquivoConfigAtual, gintENPort, gbytTipoConexao) and in the Equipamento row of gdbTrab.
''' </summary>
Friend Class frmSelecEquip
    Inherits System.Windows.Forms.Form

    ' Public variables and forms referencies

#Region "Windows forms"
    ''' <summary>
    ''' Public so it can be read from outside the form. It is set only in
    ''' lUESelectDevice_EditValueChanged, to the chosen Id, just before frmWMT305_SelecionarProcesso
    ''' is shown modally.
    ''' </summary>
    Public fintIdSelecionaProcesso As Integer
#End Region

#Region "Combobox procedures"

    Private Sub cmbSelecEqui_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSelecEqui.DropDown

    End Sub

    Private Sub cmbSelecEqui_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSelecEqui.KeyPress

        ' Each typed character is replaced with the null character, so typing does not change the
        ' combo text and a choice can only come from the list.
        e.KeyChar = Nothing

    End Sub

#End Region

    Private Sub cmbSelecEqui_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSelecEqui.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Commits the selection. The first Equipamento row of gdbTrab supplies the Id and name, and
    ''' the tag and date labels are stored back into that row. In new-configuration mode
    ''' (gintFlagControl = 0) the per-equipment tables are rebuilt or copied from gdbConst, default
    ''' screen tables are copied, and a version row is appended to Information. In both modes the
    ''' main window menus are updated, this form closes, and the editor form for the Id is shown.
    ''' </summary>
    Private Sub cmdFechar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFechar.Click

#Region "FUNCTION AND VARIABLES DECLARATION SECTION"

        Dim rc2 As DAO.Recordset
        Dim nQtdeAnalogica, nQtdeAlarm, I As Short
        Dim nEquip As Short
        Dim nOrdenCanal As Object
        Dim i1x, i1y As Short
        Dim strSQL, strTabelaConfig, strTabelaAlarm, strTabelaModbus As String
        Dim strDefaultPath As String
        Dim strEqui As String
        Dim rsLocal As DAO.Recordset

#End Region

        ' If gdbTrab holds no Equipamento row, strEqui stays Nothing and nEquip stays 0. No
        ' equipment case below matches 0, so no editor form is opened.
        strEqui = Nothing
        'UPGRADE_WARNING: Couldn't resolve default property of object gdbTrab.OpenRecordset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        rsLocal = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Only the first row is read. Both selection handlers keep this table at one row by
        ' editing the first row or adding one when the table is empty.
        If (Not rsLocal.EOF) Then
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            nEquip = rsLocal.Fields.Item("EqId").Value  '91CA71B6-2443-4176-B8C0-99D53612B52F
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            strEqui = rsLocal.Fields.Item("Nome").Value.ToString() '6957DE60-30DA-421E-B5BB-22FFF3BE9289

            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            gstrEquip = CStr(rsLocal.Fields.Item("Nome").Value & "/V" & rsLocal.Fields.Item("Versao").Value) 'BEC6C45C-0D91-43d9-A3A1-0957EC47D58F
            ' Puts the current row into edit mode. The tag and date assignments below take effect
            ' only at the Update that follows them.
            rsLocal.Edit()

            ' An empty tag box stores String.Empty rather than leaving the previous tag in the
            ' row.
            If Len(Me.txtTagEquip.Text) > 0 Then 'DA8F1C18-6AB6-43b7-84D6-9DE5EAEFA066
                'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                rsLocal.Fields.Item("TagEquip").Value = txtTagEquip.Text
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                rsLocal.Fields.Item("TagEquip").Value = String.Empty
            End If

            ' The tag text, including an empty one, becomes the current configuration name used
            ' elsewhere in the program.
            gstrArquivoConfigAtual = txtTagEquip.Text 'A3249AD3-7E61-4a6f-A61D-D627FF0BB72B

            ' Each date is written only when its label has text. A blank label, as in a new
            ' configuration for the final and download dates, leaves the stored value unchanged.
            If Len(Me.lblDataInicialI.Text) > 0 Then
                'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                rsLocal.Fields.Item("DataInicial").Value = lblDataInicialI.Text
            End If

            If Len(Me.lblDataFinalF.Text) > 0 Then
                'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                rsLocal.Fields.Item("DataFinal").Value = lblDataFinalF.Text
            End If

            If Len(Me.lblDataDwlD.Text) > 0 Then
                'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                rsLocal.Fields.Item("DataDwl").Value = lblDataDwlD.Text
            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal.Update()
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().Close. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        rsLocal.Close()
        ' The window title is the text at index 60 offset by gintLanguage, followed by the
        ' equipment label in brackets, e.g. "... - [X/V2]".
        frmMain.Text = GetStrings(60 + gintLanguage) & " - [" & gstrEquip & "]"

        ' Rebuilding runs only in new-configuration mode. With gintFlagControl = 1,
        ' SubInitializefrmSelectEquip has reloaded the saved values, and the existing work tables
        ' are kept.
        If gintFlagControl = 0 Then
            ' Looks up EqId from the working row against the Id column of the constant database,
            ' to get the channel and alarm counts.
            strSQL = "SELECT * FROM Equipamento WHERE Id = " & nEquip & ";" 'BF3CA6AE-DEF6-4d13-AB76-7CDD692A6E1D
            'UPGRADE_WARNING: Couldn't resolve default property of object gdbConst.OpenRecordset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rc2 = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset) 'E24B12DE-9561-49af-9F51-B48252CD03E9
            ' A second reference to the constant-database recordset is kept because rc2 is
            ' reassigned to work tables in some cases. The original is closed once at the end
            ' through rcConst.
            Dim rcConst As DAO.Recordset = rc2
            ' Ids 1, 2, 5, 6 and 26 get Config and Alarm tables generated from counts, plus a
            ' copied Modbus table. The other listed Ids copy their tables whole from gdbConst.
            ' Unlisted Ids create no tables.
            Select Case nEquip
                Case 1, 2, 5, 6, 26
                    ' If the constant row is missing, both counts stay 0. The tables are then
                    ' emptied and the For loops below add no rows.
                    If Not rc2.EOF Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object rc2().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object RC2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nQtdeAnalogica = rc2.Fields.Item("QtdeAnaEntradas").Value
                        'UPGRADE_WARNING: Couldn't resolve default property of object rc2().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nQtdeAlarm = rc2.Fields.Item("QtdeAlarmesCanal").Value '83785C60-7D6C-499f-B045-B23F43605B88
                    End If
                    ' Per-equipment table names are the equipment name plus a suffix, e.g.
                    ' "X_Config", "X_Alarm" and "X_Modbus".
                    strTabelaConfig = strEqui & "_Config" 'CFDFB70F-FBD8-4aa5-B33A-11EDAB417B1E
                    strTabelaAlarm = strEqui & "_Alarm" 'B6452C50-CD65-4e95-836A-988EC9C38C8E
                    strTabelaModbus = strEqui & "_Modbus" 'A8FCCE7F-B2CA-47db-8DB4-2A7D6CF5CA95
                    ' All rows are deleted first so regenerating never stacks a second set of
                    ' channel rows on the old ones.
                    strSQL = "DELETE * FROM [" & strTabelaConfig & "] ;"
                    'UPGRADE_WARNING: Couldn't resolve default property of object gdbTrab.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    gdbTrab.Execute(strSQL)
                    'UPGRADE_WARNING: Couldn't resolve default property of object gdbTrab.OpenRecordset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    rc2 = gdbTrab.OpenRecordset(strTabelaConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    ' One row per analog input, numbered from 1. For example, 8 inputs give
                    ' IndexCanal values 1 to 8. Other columns keep their table defaults.
                    For I = 1 To nQtdeAnalogica
                        rc2.AddNew()
                        'UPGRADE_WARNING: Couldn't resolve default property of object rc2().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rc2.Fields.Item("IndexCanal").Value = I
                        rc2.Update()
                    Next
                    rc2.Close()
                    strSQL = "DELETE * FROM [" & strTabelaAlarm & "] ;"
                    'UPGRADE_WARNING: Couldn't resolve default property of object gdbTrab.Execute. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    gdbTrab.Execute(strSQL)
                    'UPGRADE_WARNING: Couldn't resolve default property of object gdbTrab.OpenRecordset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    rc2 = gdbTrab.OpenRecordset(strTabelaAlarm, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    ' One row per channel and alarm pair. For example, 8 inputs and 4 alarms give
                    ' 32 rows, (1,1), (1,2) and so on up to (8,4), in channel order.
                    For I = 1 To nQtdeAnalogica
                        For nOrdenCanal = 1 To nQtdeAlarm
                            rc2.AddNew()
                            'UPGRADE_WARNING: Couldn't resolve default property of object rc2().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            rc2.Fields.Item("IndexCanal").Value = I
                            'UPGRADE_WARNING: Couldn't resolve default property of object rc2().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            rc2.Fields.Item("Alarme").Value = nOrdenCanal
                            rc2.Update()
                        Next
                    Next
                    rc2.Close()
                    strTabelaModbus = strEqui & "_Modbus" 'E8597F53-F220-4118-BB94-611594BA1E02
                    ' The Modbus table is not generated. It is passed to ModSub_CopiaTabela with
                    ' gdbConst as source and gdbTrab as destination, under the same name.
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    '****************************
                Case 4
                    ' This case and the copy cases that follow differ only in the Ids they match.
                    ' Each passes the Modbus and Config tables for the equipment name to
                    ' ModSub_CopiaTabela, from gdbConst into gdbTrab.
                    strTabelaModbus = strEqui & "_Modbus" 'A2FFBBBF-1890-454b-8210-8016ACE48D47
                    strTabelaConfig = strEqui & "_Config" 'C19DFD20-4FB9-4ac6-AF7A-8BB419AC8A13
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                Case 11
                    strTabelaModbus = strEqui & "_Modbus" 'DF480E2C-ED7F-464f-A159-2840DE86E461
                    strTabelaConfig = strEqui & "_Config" 'B63B8F2E-E632-4fda-9B2E-9502DAFAB508
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                Case 12, 13, 14, 15
                    strTabelaModbus = strEqui & "_Modbus" 'F55E4F2A-0542-4bf9-BC11-2D8A6FEC5239
                    strTabelaConfig = strEqui & "_Config" '63BA0D44-747A-45a8-923A-5B1B9FCA574C
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                Case 19, 34
                    strTabelaModbus = strEqui & "_Modbus" 'DEAE9241-F5C1-4bf0-BEB0-CDBDC9F1035D
                    strTabelaConfig = strEqui & "_Config" 'A4C667C3-69AB-4e60-A560-8A891F972037
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                Case 21 'Tabela Config, Comm
                    ' For this Id the table copied alongside Config is the _Comm table.
                    ' strTabelaModbus is reused to hold its name.
                    strTabelaModbus = strEqui & "_Comm" 'CCFBE50A-2838-4f0f-ADD6-AB56ED7FC5F8
                    strTabelaConfig = strEqui & "_Config" 'ADB7487C-D3E7-4838-AD9C-A232D0C9CD0D
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                    '***************************************
                    ' primeira das quatro regras ... temporiamente, as datas e horas default serao alteradas antes de um download na regra (e so downloadado quando na configuracao escolhida, se nao ficaria lento)
                    Dim mTS As New TimeSpan(5, 0, 0) 'TimeSpan de 5 horas
                    ' Rules 1 to 4 in the freshly copied Config table get a window starting now
                    ' and ending five hours later. At 22:30 on day D, Hora_Final is 03:30 on D+1
                    ' and Data_Final is the date D+1. Data_Inicial holds today's date only, while
                    ' Hora_Inicial holds the full current date and time.
                    For i1x = 1 To 4
                        ' This queries the same table name as strTabelaConfig. Only the first row
                        ' found for each rule number is edited.
                        strSQL = "SELECT * FROM " & strEqui & "_Config WHERE Regra = " & i1x & " ;"

                        'UPGRADE_WARNING: Couldn't resolve default property of object gdbTrab.OpenRecordset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rc2 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                        ' A rule with no row is skipped, but its recordset is still closed before
                        ' the next rule.
                        If rc2.EOF = False Then
                            rc2.Edit()
                            'UPGRADE_WARNING: Couldn't resolve default property of object rc2().Fields(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            rc2.Fields("Data_Inicial").Value = Date.Today
                            'UPGRADE_WARNING: Couldn't resolve default property of object rc2().Fields(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            rc2.Fields("Hora_Inicial").Value = Now
                            'UPGRADE_WARNING: Couldn't resolve default property of object rc2().Fields(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            rc2.Fields("Data_Final").Value = (Now + mTS).Date
                            'UPGRADE_WARNING: Couldn't resolve default property of object rc2().Fields(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            rc2.Fields("Hora_Final").Value = Now + mTS
                            rc2.Update()
                        End If
                        rc2.Close()
                    Next i1x

                    '***************************************
                Case 22, 40
                    strTabelaModbus = strEqui & "_Modbus" 'D604E34A-6D79-44c4-8418-59A95D3B15C5
                    strTabelaConfig = strEqui & "_Config" '10C2E7A7-DEBA-4fd8-B569-C50DB57B6ADB
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                Case 24, 25
                    strTabelaModbus = strEqui & "_Modbus" '5857D8AD-9419-4aa0-9B13-BB0AFCBE79FA
                    strTabelaConfig = strEqui & "_Config" '7537169A-5E67-42f0-BCEF-1E5B49D62251
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                Case 27
                    strTabelaModbus = strEqui & "_Modbus" '63E8E9A2-3B75-45bd-B8B5-17AA0CABAFCC
                    strTabelaConfig = strEqui & "_Config" '74E660AF-E745-46d5-84D5-7B6F3AD1E045
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                Case 30
                    strTabelaModbus = strEqui & "_Modbus" 'D7FDE948-C092-4828-85C6-D163E39398A4
                    strTabelaConfig = strEqui & "_Config" '4CCE378C-5AD8-40a0-8803-337B6625A4EE
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                Case 31
                    strTabelaModbus = strEqui & "_Modbus" 'BCFE31CF-B737-4fd3-8D7B-1AF3EA8E3F5E
                    strTabelaConfig = strEqui & "_Config" '5C36C760-079B-4ed6-B9EB-4B0C431D3D08
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                ' These Ids must match the Case that shows frmWMT305_Explorer below and the check
                ' in lUESelectDevice_EditValueChanged that opens the process dialog.
                Case 36, 37, 38, 39, 41, 42
                    strTabelaModbus = strEqui & "_Modbus" '69A2BB58-FE8E-4f8f-A64C-848AE134DE3F
                    strTabelaConfig = strEqui & "_Config" '2EF58850-5C91-46c9-9003-9E12D0FF88C8
                    ModSub_CopiaTabela(strTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaModbus)
                    ModSub_CopiaTabela(strTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConfig)
                    '*****************************
            End Select
            ' For the copy-only cases rc2 still refers to this recordset, so this single Close
            ' covers it. The generating cases closed their own rc2 work recordsets already.
            rcConst.Close()
            '***************
            ' Recuperando as telas default de controle e da WON211 e WON116
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            For i1y = 1 To 2
                strDefaultPath = ""
                If i1y = 1 Then
                    strDefaultPath = "TelaControleDef"
                Else
                    strDefaultPath = "TelasDef"
                End If
                ModSub_CopiaTabela(strDefaultPath, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strDefaultPath)
            Next i1y
            ' A new configuration has no file name yet, so the status bar shows the untitled text
            ' and Save As is enabled.
            frmMain.stBarTitle.Text = gcstDNUntitled 'C04E95FB-CE93-4e38-B9DD-A8C638DD3E8F
            ' A new row is then appended to the Information table with the four parts of the
            ' application version and the current time. A row is added for each new configuration,
            ' and none is edited.
            frmMain.sub_AjustaMenuToolBar(frmMain.mnuFileSaveAs, , True)

            'UPGRADE_WARNING: Couldn't resolve default property of object gdbTrab.OpenRecordset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal.AddNew. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal.AddNew()
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal.Fields.Item("VersionMajor").Value = My.Application.Info.Version.Major
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal.Fields.Item("VersionMinor").Value = My.Application.Info.Version.Minor
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal.Fields.Item("VersionBuild").Value = My.Application.Info.Version.Build
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal.Fields.Item("Revision").Value = My.Application.Info.Version.Revision
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal.Fields.Item("Data").Value = DateTime.Now
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal.Update. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal.Update()
            'UPGRADE_WARNING: Couldn't resolve default property of object rsLocal.Close. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsLocal.Close()
            '******************************************************************************
        End If


        ' Runs in both modes, so the status bar always shows the label read from the working row
        ' at the top of this method.
        frmMain.stBarLblEquip.Text = gstrEquip

        '*****************************************************************************
        'Ligando os menus de toolbar e de Telas e Alarmes existentes no programa.
        '*****************************************************************************
        frmMain.Sub_EnableMenusStart(True)

        ' Marks a configuration as open for the rest of the program. The menu calls that follow
        ' depend on this state.
        gobjFileStatus.FileOpened = True

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False)

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuFileSaveAs, , True)

        ' Closing the form does not end this handler. The Select below still runs with the local
        ' nEquip and shows the editor after this form is gone.
        Me.Close()
        'Selecionando a Tela de Alarmes de Telas e Acessos.
        Select Case nEquip
            Case 1, 5, 6
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , True)
                frmConfigWUI211.Show()

            Case 2
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , True)
                frmWUC711Explorer.Show()

            Case 26
                '**************************
                ' Quebrando o protocolo WON712 do painel
                '**************************
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , True)
                frmWUC712Explorer.Show()
                '**************************

            Case 3
            ' Id 3 has an empty case above, so it shows no form and leaves the alarm menu as it
            ' was. Only the final menu call applies to it.
            Case 4
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWMP511.Show()

            Case 11
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWMB101_Explorer.Show()

            Case 12
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWUC401_Explorer.Show()

            Case 13, 14, 15
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWUC401_Explorer.Show()

            Case 19, 34
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWBT306_Explorer.Show()

            ' Only this Id sets these two connection globals here, and they get fixed values
            ' before its editor is shown.
            Case 21
                'Selecionado o equipamento
                gintENPort = 6342
                gbytTipoConexao = 2

                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWED701_Explorer.Show()

            Case 22, 40
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWUI101_Explorer.Show()

            Case 24, 25
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWUC211_Explorer.Show()

            Case 27
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWUI301_Explorer.Show()

            Case 30
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWCC201_Explorer.Show()

            Case 31
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWTC211_Explorer.Show()

            Case 36, 37, 38, 39, 41, 42
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False)
                frmWMT305_Explorer.Show()

        End Select


        ' Runs for every Id after the editor is shown, adjusting the Configuracao menu together
        ' with its toolbar button.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False, True, frmMain._tbToolBar_Configuracao, , False, True)

    End Sub

    Private Sub frmSelecEquip_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmSelecEquip_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Public Sub sub_UpdateLanguage_frmSelecEquip() '883B9AF5-2D89-4d23-975C-273C7ADEA80E
        '=========================================================================================================================
        'As constantes deveram ser alimentadas com o seu correspondente, a partir da constante 170, no modulo Mod_Language
        '=========================================================================================================================
        '170	Select Equip	Selecione o Equipamento	Select Equipment	Seleccione El Equipo

        '=============
        ' Label text -  Carga das frases
        '=============

        Me.Text = GetStrings(170 + gintLanguage) '2444A9FB-F60E-4d5c-ADA3-60D508A8CB62
        ' Each caption is read from GetStrings at a base index plus gintLanguage, the same offset
        ' scheme used for the title above and in cmdFechar_Click.
        gbEquip.Text = GetStrings(350 + gintLanguage) 'F7C03787-B8AF-49c8-B3FB-D02A2CD98413
        lblTagEquip.Text = GetStrings(351 + gintLanguage) 'CCD42F90-B8F6-4aa8-BC2C-BF55A9C8E029
        lblDataInicial.Text = GetStrings(352 + gintLanguage) '622D8C22-99E2-431b-846D-32B585E72C3C
        lblDataFinal.Text = GetStrings(353 + gintLanguage) 'ECB2F48E-C44A-463e-B8D8-E784EEA1BFBA
        lblDataDwl.Text = GetStrings(354 + gintLanguage) '3561FD5B-940E-44cf-BF40-D7FBB87DD57D
        cmdFechar.Text = GetStrings(88 + gintLanguage) 'A6A1FC02-9F6D-4e17-897C-B8535B9D8C1F

    End Sub

    'Initialization of the forms
    Public Sub SubInitializefrmSelectEquip() 'B24CFC72-85D0-4ed4-B5C1-34BF44C81E65


        ' Prepares the form before it is shown. It loads the picker lists, then either restores
        ' the saved equipment and dates with the pickers locked (gintFlagControl = 1) or stamps a
        ' new start time. Finally, when gblnIsChanged is True, it repositions the pickers on the
        ' saved equipment using its Order value.
        Dim strSql As String '93B3C333-69BD-4107-AD12-A16ACDF55343
        Dim rsSelect As DAO.Recordset
        Dim nEquipSelect As Integer
        Dim strNomeEquipSelect As String
        Dim intPosition As Integer

        strSql = String.Empty

        ' The close button stays disabled until a selection handler succeeds or the edit-mode
        ' restore below enables it, so cmdFechar_Click never runs without a selection.
        cmdFechar.Enabled = False

        'Section to load the combo box
        Sub_LoadCombobox()


        ' Clears the modified-file indicator on the main window's status bar.
        frmMain.stBarLblStatusFileModify.Text = Nothing

        'Desenvolvimento de desenho
        If gintFlagControl = 1 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object gdbTrab.OpenRecordset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsSelect = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Each value is restored from the first row. A DBNull field becomes an empty string in
            ' its label, so cmdFechar_Click will skip writing it back.
            If rsSelect.EOF = False Then
                If Not IsDBNull(rsSelect.Fields.Item("TagEquip").Value) Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object rsSelect().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtTagEquip.Text = rsSelect.Fields.Item("TagEquip").Value
                Else
                    txtTagEquip.Text = ""
                End If

                If Not IsDBNull(rsSelect.Fields.Item("DataInicial").Value) Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object rsSelect().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    lblDataInicialI.Text = rsSelect.Fields.Item("DataInicial").Value
                Else
                    lblDataInicialI.Text = ""
                End If

                If Not IsDBNull(rsSelect.Fields.Item("DataFinal").Value) Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object rsSelect().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    lblDataFinalF.Text = rsSelect.Fields.Item("DataFinal").Value
                Else
                    lblDataFinalF.Text = ""
                End If

                If Not IsDBNull(rsSelect.Fields.Item("DataDwl").Value) Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object rsSelect().. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    lblDataDwlD.Text = rsSelect.Fields.Item("DataDwl").Value
                Else
                    lblDataDwlD.Text = ""
                End If

                ' The tag is made the current configuration name, matching what cmdFechar_Click
                ' assigns on commit.
                gstrArquivoConfigAtual = txtTagEquip.Text
            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object rsSelect.Close. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            rsSelect.Close()

            nEquipSelect = 0
            strNomeEquipSelect = ""
            ' After this call, nEquipSelect is the Id searched for in the visible list below.
            Sub_GetIDandNomeEqui(nEquipSelect, strNomeEquipSelect)

            ' Uses the same filter and ordering as Sub_LoadCombobox, so counting rows here gives
            ' the list index of an entry. For example, if the visible Ids in Order sequence are 4,
            ' 11 and 21 and the saved Id is 21, the position is 2. If nothing matches, the loop
            ' ends at EOF with intPosition equal to the row count.
            strSql = "SELECT * FROM Equipamento WHERE Mostrar = -1 ORDER BY [Order] ASC ; "
            rsSelect = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intPosition = 0
            If rsSelect.EOF = False Then
                Do While rsSelect.EOF = False
                    If rsSelect.Fields.Item("Id").Value = nEquipSelect Then
                        Exit Do
                    Else
                        intPosition = intPosition + 1
                        rsSelect.MoveNext()
                    End If
                Loop

            End If
            rsSelect.Close()


            ' Resetting to -1 first makes the next assignment a change even when the index is
            ' already intPosition. The selection handler therefore runs and rewrites the working
            ' Equipamento row.
            comboTest.SelectedIndex = -1
            comboTest.SelectedIndex = intPosition
            comboTest.Enabled = False

            ' The lookup editor is repositioned the same way, which raises its own
            ' EditValueChanged handler.
            lUESelectDevice.ItemIndex = -1
            lUESelectDevice.ItemIndex = intPosition
            ' Both pickers are disabled in this mode, so an existing configuration cannot change
            ' its equipment.
            lUESelectDevice.Enabled = False

            cmdFechar.Enabled = True

        Else
            ' "HH" is the 24-hour field. 15:10:12 on 28 Aug 2006 shows as
            ' "28/8/06 15:10:12" where the date separator is "/".
            lblDataInicialI.Text = Format(Date.Now, "d/M/yy HH:mm:ss")

            ' In a new configuration the final and download labels start blank. cmdFechar_Click
            ' writes only non-empty labels, so those fields are left untouched.
            lblDataFinalF.Text = ""

            lblDataDwlD.Text = ""
        End If

        ' Here the list position comes from the Order column rather than by counting rows. The
        ' index is Order minus 1, so Order 3 selects index 2. This holds only while the visible
        ' Order values run 1, 2, 3 without gaps.
        If gblnIsChanged = True Then

            Dim intPosition1 As Integer
            Dim strNomeEqui1 As String = ""
            intPosition1 = 0
            Call Sub_GetIDandNomeEqui(intPosition1, strNomeEqui1)

            strSql = "SELECT * FROM Equipamento WHERE Id = " & intPosition1 & "  ; "
            rsSelect = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rsSelect.EOF = False Then
                intPosition1 = rsSelect.Fields.Item("Order").Value
            End If

            rsSelect.Close()

            comboTest.SelectedIndex = -1
            comboTest.SelectedIndex = intPosition1 - 1

            lUESelectDevice.ItemIndex = -1
            lUESelectDevice.ItemIndex = intPosition1 - 1
            ' Only the lookup editor is re-enabled here. comboTest keeps whatever enabled state it
            ' had.
            lUESelectDevice.Enabled = True

        End If

    End Sub

    Private Sub frmSelecEquip_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '''Disable the button Close on the top-Right.

        Dim objClickButton As New cls_CloseButton


        ' The same call is repeated in frmSelecEquip_SizeChanged, so it is applied again after
        ' every size change.
        objClickButton.Disable(Me)
        objClickButton = Nothing

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub PropertyGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Debug.Print("CellClick")
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Debug.Print("CellContentClick")

    End Sub


    Private Sub cmbName_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DataGridView2_ColumnContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)

    End Sub

    Private Sub DataGridView2_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Debug.Print("CurrentCellChanged")
    End Sub

    Private Sub DataGridView2_RowContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Debug.Print("RowContextMenuStripChanged")
    End Sub

    Private Sub DataGridView2_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
        Debug.Print("RowsAdded")
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDataFinal.Click

    End Sub

    Private Sub frmSelecEquip_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim objResizeButton As New cls_CloseButton


        objResizeButton.Disable(Me)
        objResizeButton = Nothing

    End Sub

    ''' <summary>
    ''' Builds one DataTable from the visible Equipamento rows of gdbConst, in Order sequence, and
    ''' binds it to both comboTest and lUESelectDevice. The Name column holds the "name/Vversion"
    ''' text that both selection handlers split to find the row again.
    ''' </summary>
    Private Sub Sub_LoadCombobox()

        Dim dt As New DataTable("Equipamento")

        dt.Columns.Add("Name", Type.GetType("System.String"))
        dt.Columns.Add("Descricao", Type.GetType("System.String"))

        Dim strSQL As String = String.Empty
        Dim rs As DAO.Recordset


        strSQL = "SELECT * FROM Equipamento WHERE Mostrar = -1 ORDER BY [Order] ASC ; "
        rs = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF = False Then
            Do While rs.EOF = False
                Dim dr As DataRow = dt.NewRow
                ' For example, nome "X" and Versao 2 give "X/V2". The handlers later take the text
                ' before the first slash as the name and the digit after "V" as the version.
                dr("Name") = CStr(rs.Fields.Item("nome").Value & "/V" & rs.Fields.Item("Versao").Value)
                ' This is the base Descricao column, while the selection handlers read the
                ' language-specific column "Descricao" plus the language suffix.
                dr("Descricao") = rs.Fields.Item("Descricao").Value
                dt.Rows.Add(dr)
                rs.MoveNext()
            Loop
        End If
        rs.Close()

        'Limpa combo
        comboTest.SelectedIndex = -1
        ' The selection is reset before the items are cleared, so reloading replaces the list
        ' rather than appending to it.
        comboTest.Items.Clear()

        comboTest.LoadingType = MTGCComboBox.CaricamentoCombo.ComboBoxItem
        ' Tells comboTest which two DataTable columns to show for each item, in this order. The
        ' handler reads the first one back through Col1.
        comboTest.SourceDataString = New String() {"Name", "Descricao"}
        comboTest.SourceDataTable = dt

        ' Any exception while configuring lUESelectDevice is caught and ignored, so comboTest
        ' remains loaded even if the lookup editor is not.
        Try

            lUESelectDevice.Properties.DataSource = dt
            lUESelectDevice.Properties.DisplayMember = "Name"
            lUESelectDevice.Properties.ValueMember = "Name"

            lUESelectDevice.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
            lUESelectDevice.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            lUESelectDevice.Properties.AutoSearchColumnIndex = 1

        Catch ex As Exception
            Dim strmsg As String = "oi"
        End Try

        dt.Dispose()

    End Sub

    ''' <summary>
    ''' Turns the chosen list item into the working Equipamento row. It finds the constant row by
    ''' name and version, copies its Id, name, localized description and version into gdbTrab, and
    ''' shows the label and description in DataGridView1. It also enables cmdFechar and sets whether
    ''' the tag box can be edited.
    ''' </summary>
    Private Sub comboTest_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboTest.SelectedIndexChanged
        Dim rsLocal As DAO.Recordset = Nothing
        Dim rs1 As DAO.Recordset = Nothing
        Dim strSQL As String = String.Empty
        Dim strNOME As String = String.Empty
        Dim strDESCRICAO As String = String.Empty
        Try
            ' Index -1, which SubInitializefrmSelectEquip and Sub_LoadCombobox set before
            ' repositioning, is ignored.
            If comboTest.SelectedIndex > -1 Then

                ' The returned text is a suffix appended to "Descricao" to choose the description
                ' column for the current language.
                Dim Language As String = GetStrings(392 + gintLanguage) 'gtt


                Dim strList() As String
                Dim ShortNomeEquip As Short = 0
                Dim strNomeRetornado As String = ""
                Dim strVersaoRetornada As String = String.Empty
                Dim nVersaoSelecionada As Integer = 0


                strList = comboTest.SelectedItem.Col1.Split("/")
                strNomeRetornado = strList(0)
                strVersaoRetornada = strList(strList.GetUpperBound(0))

                ' Takes the one character after "V", so "X/V2" yields "2". If that character is
                ' not a digit, CShort raises an exception and the Catch shows the error message.
                strVersaoRetornada = strVersaoRetornada.Substring(1, 1)

                nVersaoSelecionada = CShort(strVersaoRetornada)

                ' Single quotes in the name are doubled so the name can sit inside the SQL string
                ' literal.
                strSQL = "SELECT * FROM Equipamento WHERE Nome = '" & Replace(strNomeRetornado, "'", "''") & "' AND Versao = " & nVersaoSelecionada & " ; "
                rsLocal = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' Reads the first matching row. If no row matches, this field access raises an
                ' exception, which the Catch turns into the error message.
                strNOME = rsLocal.Fields.Item("Nome").Value
                strDESCRICAO = rsLocal.Fields.Item("Descricao" & Language).Value

                gstrEquip = strNOME & "/V" & strVersaoRetornada

                ' The working table is kept at one row: the first row is overwritten when present,
                ' otherwise a row is added.
                rs1 = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rs1.EOF = False Then
                    rs1.Edit()
                Else
                    rs1.AddNew()
                End If

                ' EqIndex is always 1, as only one equipment entry is stored.
                rs1.Fields.Item("EqIndex").Value = 1
                Dim IDEQUIP As Integer = rsLocal.Fields.Item("Id").Value

                rs1.Fields.Item("EqId").Value = rsLocal.Fields.Item("Id").Value
                rs1.Fields.Item("Nome").Value = rsLocal.Fields.Item("Nome").Value
                rs1.Fields.Item("Descricao").Value = rsLocal.Fields.Item("Descricao" & Language).Value
                rs1.Fields.Item("Versao").Value = rsLocal.Fields.Item("Versao").Value
                rs1.Update()
                rs1.Close()
                ' Both recordsets are set to Nothing once closed, so the Catch below never closes
                ' either of them a second time.
                rs1 = Nothing
                rsLocal.Close()
                rsLocal = Nothing

                ' The grid is reset to one row showing the equipment label and its description,
                ' with column headers taken from GetStrings.
                DataGridView1.ColumnCount = 2

                DataGridView1.ColumnHeadersVisible = True
                DataGridView1.Rows.Clear()

                DataGridView1.Columns(0).Name = GetStrings(171 + gintLanguage)
                DataGridView1.Columns(1).Name = GetStrings(156 + gintLanguage)

                Dim row As String() = New String() {gstrEquip, strDESCRICAO}
                DataGridView1.Rows.Add(row)

                ' The first column gets a fifth of the grid and the second the remaining four
                ' fifths less 45. For example, a 500-wide grid gives widths of 100 and 355.
                DataGridView1.Columns(0).Width = DataGridView1.Width / 5
                DataGridView1.Columns(1).Width = DataGridView1.Width / 5 * 4 - 45

                DataGridView1.Refresh()

                cmdFechar.Enabled = True


                ' Id 16 disables the tag box. Every other Id enables it.
                If IDEQUIP = 16 Then
                    txtTagEquip.Enabled = False
                Else
                    txtTagEquip.Enabled = True
                End If

            End If
        Catch ex As Exception
            ' Any recordset still open when an error occurs is closed before the message is shown.
            If rs1 IsNot Nothing Then rs1.Close()
            If rsLocal IsNot Nothing Then rsLocal.Close()
            MsgBox("Não foi possível selecionar o equipamento.", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Does the same lookup and row write as comboTest_SelectedIndexChanged, but reads the text
    ''' from the lookup editor's Name column. For the WMT305 Ids it also opens the process selection
    ''' dialog.
    ''' </summary>
    Private Sub lUESelectDevice_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lUESelectDevice.EditValueChanged

        Dim strNOME As String = String.Empty
        Dim strDESCRICAO As String = String.Empty
        Dim strTagLocal As String = ""

        Dim rs1 As DAO.Recordset = Nothing
        Dim rsLocal As DAO.Recordset = Nothing
        Dim strSQL As String = String.Empty

        Try

            ' GetColumnValue returns Nothing when no row is selected, as after ItemIndex is set to
            ' -1, and the handler then does nothing.
            If Not IsNothing(lUESelectDevice.GetColumnValue("Name")) Then

                Dim Language As String = GetStrings(392 + gintLanguage) 'gtt

                Dim strList() As String = lUESelectDevice.GetColumnValue("Name").ToString.Split("/")
                Dim ShortNomeEquip As Short = 0
                Dim strNomeRetornado As String = ""
                Dim strVersaoRetornada As String = String.Empty
                Dim nVersaoSelecionada As Integer = 0

                strNomeRetornado = strList(0)
                strVersaoRetornada = strList(strList.GetUpperBound(0))

                strVersaoRetornada = strVersaoRetornada.Substring(1, 1)

                nVersaoSelecionada = CShort(strVersaoRetornada)

                strSQL = "SELECT * FROM Equipamento WHERE Nome = '" & Replace(strNomeRetornado, "'", "''") & "' AND Versao = " & nVersaoSelecionada & " ; "
                rsLocal = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                strNOME = rsLocal.Fields.Item("Nome").Value
                strDESCRICAO = rsLocal.Fields.Item("Descricao" & Language).Value

                gstrEquip = strNOME & "/V" & strVersaoRetornada

                rs1 = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rs1.EOF = False Then
                    rs1.Edit()
                Else
                    rs1.AddNew()
                End If

                rs1.Fields.Item("EqIndex").Value = 1
                Dim IDEQUIP As Integer = rsLocal.Fields.Item("Id").Value
                rs1.Fields.Item("EqId").Value = rsLocal.Fields.Item("Id").Value
                rs1.Fields.Item("Nome").Value = rsLocal.Fields.Item("Nome").Value
                rs1.Fields.Item("Descricao").Value = rsLocal.Fields.Item("Descricao" & Language).Value
                rs1.Fields.Item("Versao").Value = rsLocal.Fields.Item("Versao").Value
                rs1.Update()

                rs1.Close()
                rs1 = Nothing
                rsLocal.Close()
                rsLocal = Nothing

                DataGridView1.ColumnCount = 2

                DataGridView1.ColumnHeadersVisible = True
                DataGridView1.Rows.Clear()

                DataGridView1.Columns(0).Name = GetStrings(171 + gintLanguage)
                DataGridView1.Columns(1).Name = GetStrings(156 + gintLanguage)


                Dim row As String() = New String() {gstrEquip, strDESCRICAO}
                DataGridView1.Rows.Add(row)

                DataGridView1.Columns(0).Width = DataGridView1.Width / 5
                DataGridView1.Columns(1).Width = DataGridView1.Width / 5 * 4 - 45

                DataGridView1.Refresh()

                cmdFechar.Enabled = True


                If IDEQUIP = 16 Then
                    txtTagEquip.Enabled = False
                Else
                    txtTagEquip.Enabled = True
                End If

                'Tela de seleção do Processo do WMT305
                If IDEQUIP >= 36 And IDEQUIP <= 39 Or IDEQUIP = 41 Or IDEQUIP = 42 Then 'Trata-se de Um WMT305
                    ' The Id is stored before ShowDialog, which blocks until the dialog closes, so
                    ' the field is set for the whole time the dialog is open.
                    fintIdSelecionaProcesso = IDEQUIP
                    frmWMT305_SelecionarProcesso.ShowDialog()
                End If

            End If
        Catch ex As Exception
            ' As in the other selection handler, only recordsets not yet closed and set to Nothing
            ' are closed here.
            If rs1 IsNot Nothing Then rs1.Close()
            If rsLocal IsNot Nothing Then rsLocal.Close()
            MsgBox("Não foi possível selecionar o equipamento.", MsgBoxStyle.Critical)

        End Try

    End Sub

    Private Sub lUESelectDevice_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lUESelectDevice.DragOver

    End Sub
End Class
