' Lets the user open, reopen or create a DAO history file (.his), lists the recorded sequences it
' holds, and hands the chosen sequence to the chart form that matches the connected device. The
' load handler rebuilds the list from the path kept in gstructDadosTrend and never changes the
' file. cmdOpen_Click checks a file the user picks and may change it (adding missing columns, or
' re-tagging and renaming a table for IDs 36–42), then writes the path, table name and ID back to
' gstructDadosTrend for the next load. Both handlers fill dgridHistorico with one row per
' sequence: number, first and last Date_Time, and row count. OK and Cancel read the selected row
' and call Sub_ShowSequence, which reopens the file through the shared fdbHistTemp field and
' drives the chart form; cmdNovo_Click instead creates a new file by copying the device table from
' gdbTrab.
Imports System.IO
Imports DAO
Imports GraphicsServer.GSNet.Charting
Public Class frmHistorico

    ''' <summary>
    ''' Shared DAO database handle. cmdOpen_Click and Sub_ShowSequence each open the history file
    ''' into it and close it at the end of their normal path, so it is not kept open between events.
    ''' cmdNovo_Click declares a local of the same name and never touches this one.
    ''' </summary>
    Dim fdbHistTemp As Database

    ''' <summary>
    ''' Rebuilds the sequence list from the file recorded in gstructDadosTrend when the form opens.
    ''' It repeats cmdOpen_Click's table search and device check but never adds columns or converts
    ''' tables, so it leaves the file as it is. Any exception closes the database and shows one
    ''' fixed message.
    ''' </summary>
    Private Sub frmHistorico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dbHistTemp As Database
        Dim strTemp As String
        Dim strTempTabelaTabela As String
        Dim strTempSequencia As String
        Dim objTemp1 As Recordset
        Dim objTemp2 As Recordset
        Dim lngTempCountRecordSet As Integer
        Dim lngTempCountRecordSet2 As Integer
        Dim iCont As Integer
        Dim intTempCounter As Integer
        Dim intTempEquip As Integer
        Dim intEquipament As Integer
        Dim strNameEquip As String

        Try
            ' IsNothing is tested first because reading .Length on a Nothing string would throw.
            ' With no recorded path, the grid and the path box keep their designer state.
            If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then Exit Sub
            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then Exit Sub
            txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend
            'Seleciona o arquivo do Historico
            dbHistTemp = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            ' The With block makes .TableDefs, .OpenRecordset and .Close refer to the history
            ' file, not to the working database.
            With dbHistTemp
                strTempSequencia = ""
                lngTempCountRecordSet = 0
                lngTempCountRecordSet2 = 0
                intTempCounter = 0
                iCont = 0
                intTempEquip = 0
                intEquipament = 0
                strNameEquip = ""
                'Compara se tem a tabela correta, com o equipamento
                '*** verifica o equipamento conectado
                Sub_GetIDandNomeEqui(intEquipament, strNameEquip)
                ' ID 3 and any ID not listed in a Case leave strTempSequencia empty, so the
                ' sequence query further down runs with no SQL text.
                Select Case intEquipament
                    Case 1, 2, 5, 6, 10, 11, 12, 13, 14, 15, 19, 22, 24, 25, 26, 27, 30, 31, 34, 36, 37, 38, 39, 40, 41, 42
                        strTemp = ""
                        Dim intListCount As Integer = .TableDefs.Count
                        ' Tables are visited in TableDefs order, and each table is tested against
                        ' every accepted name. The first table that matches any name wins, not the
                        ' first name in the list. CompareMethod.Text makes the test ignore case,
                        ' so "wmp511_grafico" is accepted as well.
                        For iCont = 0 To .TableDefs.Count - 1
                            If StrComp(.TableDefs(iCont).Name, "WUI211_Grafico", CompareMethod.Text) = 0 Then
                                strTemp = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "WMP511_Grafico", CompareMethod.Text) = 0 Then
                                strTemp = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "WUI211-16_Grafico", CompareMethod.Text) = 0 Then
                                strTemp = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "WUC711_Grafico", CompareMethod.Text) = 0 Then
                                strTemp = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "WMB101_Grafico", CompareMethod.Text) = 0 Then
                                strTemp = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "I200_Grafico", CompareMethod.Text) = 0 Then
                                strTemp = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, strNameEquip & "_Grafico", CompareMethod.Text) = 0 Then
                                strTemp = .TableDefs(iCont).Name
                                Exit For
                            End If
                        Next

                        ' If no accepted table is found, the code shows a message, closes the file
                        ' and returns. The grid is left as it was.
                        If strTemp.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            .Close()
                            Exit Sub
                        End If

                        ' The whole table is opened, but only the first record's Tipo_Equip is
                        ' used, and it stands for the whole table.
                        objTemp1 = .OpenRecordset("SELECT * FROM [" & strTemp & "] ;", RecordsetTypeEnum.dbOpenDynaset)
                        If Not objTemp1.EOF Then
                            intTempEquip = objTemp1.Fields("Tipo_Equip").Value
                        Else
                            MsgBox(GetStrings(270 + gintLanguage), MsgBoxStyle.Critical)
                            .Close()
                            Exit Sub
                        End If
                        ' A file recorded by another device is rejected. The message names that
                        ' device by the ID read from the file. The path box is cleared so it no
                        ' longer shows a file that was not listed.
                        If intTempEquip <> intEquipament Then
                            MsgBox(GetStrings(271 + gintLanguage) & " " & Funstr_GetNameDeviceFromConst(intTempEquip) & ". " & GetStrings(272 + gintLanguage) & " " & GetStrings(273 + gintLanguage), MsgBoxStyle.Critical)
                            txtFilePath.Text = ""
                            .Close()
                            Exit Sub
                        End If
                        ' The distinct query reads "<connected name>_Grafico". That need not be
                        ' the table matched above when one of the fixed names was found instead.
                        strTempSequencia = "SELECT DISTINCT Sequencia FROM [" & strNameEquip & "_Grafico] ;"

                    Case 3 'Equipamento ainda não implementado

                    ' ID 4 runs the same search and checks. Afterwards, the sequence list always
                    ' comes from the fixed WMP511_Grafico table.
                    Case 4
                        Dim objListCount As Object
                        strTempTabelaTabela = ""
                        objListCount = .TableDefs.Count
                        For iCont = 0 To .TableDefs.Count - 1
                            If StrComp(.TableDefs(iCont).Name, "WUI211_Grafico", CompareMethod.Text) = 0 Then
                                strTempTabelaTabela = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "WMP511_Grafico", CompareMethod.Text) = 0 Then
                                strTempTabelaTabela = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "WUI211-16_Grafico", CompareMethod.Text) = 0 Then
                                strTempTabelaTabela = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "WUC711_Grafico", CompareMethod.Text) = 0 Then
                                strTempTabelaTabela = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "WMB101_Grafico", CompareMethod.Text) = 0 Then
                                strTempTabelaTabela = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, "I200_Grafico", CompareMethod.Text) = 0 Then
                                strTempTabelaTabela = .TableDefs(iCont).Name
                                Exit For
                            ElseIf StrComp(.TableDefs(iCont).Name, strNameEquip & "_Grafico", CompareMethod.Text) = 0 Then
                                strTempTabelaTabela = .TableDefs(iCont).Name
                                Exit For
                            End If
                        Next

                        If strTempTabelaTabela.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            .Close()
                            Exit Sub
                        End If

                        ' As in the branch above, only the first row's Tipo_Equip decides whether
                        ' the file belongs to the connected device.
                        objTemp1 = .OpenRecordset("SELECT * FROM [" & strTempTabelaTabela & "] ;", RecordsetTypeEnum.dbOpenDynaset)
                        If Not objTemp1.EOF Then
                            intTempEquip = objTemp1.Fields("Tipo_Equip").Value
                        Else
                            MsgBox(GetStrings(270 + gintLanguage), MsgBoxStyle.Critical)
                            .Close()
                            Exit Sub
                        End If
                        ' On a mismatch the path box is cleared and the database closed before
                        ' returning. The grid keeps its earlier rows.
                        If intTempEquip <> intEquipament Then
                            MsgBox(GetStrings(271 + gintLanguage) & " " & Funstr_GetNameDeviceFromConst(intTempEquip) & ". " & GetStrings(272 + gintLanguage) & " " _
                            & GetStrings(273 + gintLanguage), MsgBoxStyle.Critical)
                            txtFilePath.Text = ""
                            .Close()
                            Exit Sub
                        End If
                        strTempSequencia = "SELECT DISTINCT Sequencia FROM WMP511_Grafico ;"
                End Select
                'Seleciona todas as seqüências existentes
                objTemp2 = .OpenRecordset(strTempSequencia, RecordsetTypeEnum.dbOpenDynaset)
                If Not objTemp2.EOF Then
                    objTemp2.MoveLast(0)
                    lngTempCountRecordSet = objTemp2.RecordCount
                End If
                objTemp2.Close()
                ' The grid is cleared only here, after every check has passed.
                dgridHistorico.Rows.Clear()

                'Começa a colocar os valores no campo
                For iCont = 1 To lngTempCountRecordSet
                    ' The loop assumes sequences are numbered 1 to N without gaps: it asks for
                    ' Sequencia = 1, 2, … up to the distinct count. With distinct values {1, 2,
                    ' 5}, the count is 3, so 1 and 2 are listed, 3 returns no rows and is skipped,
                    ' and 5 is never queried.
                    Select Case intEquipament
                        Case 1, 5, 6
                            strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 2, 26
                            strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 3
                        Case 4
                            ' IDs 4, 10 and 11 query fixed table names. The other listed IDs use
                            ' "<connected name>_Grafico". ID 3 and Case Else keep whatever text
                            ' strTempSequencia already holds.
                            strTempSequencia = "SELECT * FROM WMP511_Grafico WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 10
                            strTempSequencia = "SELECT * FROM I200_Grafico WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 11
                            strTempSequencia = "SELECT * FROM WMB101_Grafico WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 12, 13, 14, 15
                            strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 19, 34
                            strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 22
                            strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 24, 25
                            strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 27, 30, 31, 40
                            strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case 36, 37, 38, 39, 41, 42
                            strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                        Case Else
                    End Select

                    ' ORDER BY Sequencia, Index puts the lowest Index first and the highest last.
                    ' The Date_Time values read at those two positions become the start and end of
                    ' the sequence.
                    objTemp2 = .OpenRecordset(strTempSequencia, RecordsetTypeEnum.dbOpenDynaset)
                    If Not objTemp2.EOF Then
                        objTemp2.MoveFirst()
                        Dim strTempStartTime As String = objTemp2.Fields("Date_Time").Value
                        ' MoveLast both reaches the end time and makes RecordCount the full number
                        ' of rows in this sequence.
                        objTemp2.MoveLast(0)
                        Dim lngRow As Integer = objTemp2.RecordCount
                        Dim strTempEndTime As String = objTemp2.Fields("Date_Time").Value
                        ' The cell order must match the column headers set in
                        ' sub_UpdateLanguage_frmHistorico: sequence, start, end, count. OK and
                        ' Cancel later read Cells(0) back as the sequence number.
                        Dim row1 As String() = {objTemp2.Fields("Sequencia").Value, strTempStartTime, strTempEndTime, lngRow.ToString}
                        Me.dgridHistorico.Rows.Add(row1)
                    End If
                    objTemp2.Close()
                Next

                ' This is the normal close. Every early exit above closes the database itself
                ' before Exit Sub.
                .Close()
            End With

        Catch e1 As Exception
            Try
                ' dbHistTemp is Nothing if OpenDatabase itself failed. Errors from Close are
                ' swallowed so that the message still appears.
                If dbHistTemp IsNot Nothing Then dbHistTemp.Close()
            Catch
            End Try
            ' This fixed text is shown for every exception in the handler, whatever its cause.
            MsgBox("Erro ao processar comando.", MsgBoxStyle.Exclamation)

        End Try
    End Sub


    ''' <summary>
    ''' Sets the form caption, the label and the four grid column headers from the string table.
    ''' Each base index is shifted by gintLanguage before the lookup. Columns 0 to 3 must already
    ''' exist, so this runs after InitializeComponent.
    ''' </summary>
    Sub sub_UpdateLanguage_frmHistorico()
        Me.Text = GetStrings(128 + gintLanguage)
        lblFile.Text = GetStrings(140 + gintLanguage)
        ' Header order follows the row layout built in the list loops: sequence, start time, end
        ' time, row count.
        dgridHistorico.Columns(0).HeaderText = GetStrings(143 + gintLanguage)
        dgridHistorico.Columns(1).HeaderText = GetStrings(144 + gintLanguage)
        dgridHistorico.Columns(2).HeaderText = GetStrings(145 + gintLanguage)
        dgridHistorico.Columns(3).HeaderText = GetStrings(146 + gintLanguage)
    End Sub

    ''' <summary>
    ''' Makes this form an MDI child of frmMain and shows frmMain first, so the child opens inside a
    ''' visible parent.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'Define a janela pai
        Me.MdiParent = frmMain
        'Abre a janela principal antes de entrar nesta.
        frmMain.Show()
        ' Captions are set here, once the designer controls exist.
        Call sub_UpdateLanguage_frmHistorico()

    End Sub

    ''' <summary>
    ''' Lets the user pick a .his file and checks that it belongs to the connected device. The
    ''' handler may change the file, lists its sequences, and records the path, table name and ID in
    ''' gstructDadosTrend. The next form load reads that path to rebuild the same list.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExistente.Click

        Dim strTempTabelaTabela As String
        Dim strTempSequencia As String
        Dim objTemp1 As Recordset
        Dim objTemp2 As Recordset
        Dim lngTempCountRecordSet As Integer
        Dim lngTempCountRecordSet2 As Integer
        Dim iCont As Integer
        Dim intTempCounter As Integer
        Dim intTempEquip As Integer
        Dim strFileName As String
        Dim intEquipament As Integer
        Dim strNameEquip As String

        ' The wait cursor is turned on before the dialog opens. Every exit path below turns it off
        ' again, including a cancelled dialog, each early Exit Sub and the Catch.
        Application.UseWaitCursor = True

        Dim openFileDialog1 As New OpenFileDialog()

        Try
            ' gstrAppPath is concatenated directly, so it must end with a path separator for
            ' "Working" to be a subfolder.
            openFileDialog1.InitialDirectory = gstrAppPath + "Working"
            openFileDialog1.Filter = "Files (*.his)|*.his"
            openFileDialog1.FilterIndex = 2
            openFileDialog1.RestoreDirectory = True
            openFileDialog1.Title = GetStrings(147 + gintLanguage)
            ' Cancelling the dialog skips all file work and only resets the cursor.
            If openFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                Dim file As String = openFileDialog1.FileName

                strFileName = file

                ' The file is opened into the shared field. It is closed at the end of the With
                ' block, on each early exit, or in the Catch.
                fdbHistTemp = DAODBEngine_definst.OpenDatabase(strFileName)

                With fdbHistTemp

                    strTempSequencia = ""
                    lngTempCountRecordSet = 0
                    lngTempCountRecordSet2 = 0
                    intTempCounter = 0
                    iCont = 0
                    intTempEquip = 0
                    strTempTabelaTabela = ""
                    intEquipament = 0
                    strNameEquip = ""
                    'Compara se tem a tabela correta, com o equipamento
                    '*** verifica o equipamento conectado
                    Sub_GetIDandNomeEqui(intEquipament, strNameEquip)
                    Select Case intEquipament
                        ' This is the same name search as in the load handler. Here, though, a
                        ' second, looser pass runs when none of the fixed names match.
                        Case 1, 2, 5, 6, 10, 11, 12, 13, 14, 15, 19, 22, 24, 25, 26, 27, 30, 31, 34, 40 'Equipamentos que esta implementado
                            For iCont = 0 To .TableDefs.Count - 1
                                If StrComp(.TableDefs(iCont).Name, "WUI211_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, "WMP511_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, "WUI211-16_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, "WUC711_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, "I200_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, "WMB101_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, strNameEquip & "_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                End If
                            Next
                            If strTempTabelaTabela.Length = 0 Then
                                ' Fallback: take the first table whose last underscore-separated
                                ' part is "Grafico", ignoring case. For example, "ABC_X_Grafico"
                                ' splits into {"ABC", "X", "Grafico"}, and its last part matches.
                                ' A table named just "Grafico" also matches, because the split
                                ' gives a single part.
                                For iCont = 0 To .TableDefs.Count - 1
                                    Dim tempArray() As String = .TableDefs(iCont).Name.ToString.Split("_")
                                    Dim tempString As String = tempArray(tempArray.GetUpperBound(0))
                                    If StrComp(tempString, "Grafico", CompareMethod.Text) = 0 Then
                                        strTempTabelaTabela = .TableDefs(iCont).Name
                                        Exit For
                                    End If
                                Next
                                ' Only when both passes find nothing is the file rejected, with
                                ' the same message the load handler uses.
                                If strTempTabelaTabela.Length = 0 Then
                                    MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                                    .Close()
                                    Application.UseWaitCursor = False
                                    Exit Sub
                                End If

                            End If
                            ' Only the first row's Tipo_Equip is read. The record set is closed
                            ' right after, on the success path.
                            objTemp1 = .OpenRecordset("SELECT * FROM [" & strTempTabelaTabela & "] ;", RecordsetTypeEnum.dbOpenDynaset)

                            If Not objTemp1.EOF Then
                                intTempEquip = objTemp1.Fields("Tipo_Equip").Value
                            Else
                                MsgBox(GetStrings(270 + gintLanguage), MsgBoxStyle.Critical)
                                .Close()
                                Application.UseWaitCursor = False
                                Exit Sub
                            End If
                            objTemp1.Close()

                            ' File IDs 36 to 39, 41 and 42 pass even when they differ from the
                            ' connected ID, when the connected ID is also one of them. And binds
                            ' tighter than Or, so each test reads (ID >= 36 And ID <= 39) Or
                            ' ID = 41 Or ID = 42; a file ID of 40 that differs from the connected
                            ' one is rejected, and so is any differing ID for a connected 40.
                            If intTempEquip <> intEquipament Then
                                'Se o Fem x Tempo é do FC402, há de aceitar o histórico de FC403, FC404 e FC405.
                                If (intEquipament >= 36 And intEquipament <= 39 Or intEquipament = 41 Or intEquipament = 42) And (intTempEquip >= 36 And intTempEquip <= 39 Or intTempEquip = 41 Or intTempEquip = 42) Then

                                Else

                                    MsgBox(GetStrings(271 + gintLanguage) & " " & Funstr_GetNameDeviceFromConst(intTempEquip) & ". " & GetStrings(272 + gintLanguage) & " " _
                                       & GetStrings(273 + gintLanguage), MsgBoxStyle.Critical)
                                    .Close()
                                    Application.UseWaitCursor = False
                                    Exit Sub

                                End If
                            End If

                            ' Opening an older file upgrades it in place: a missing TempAmbiente
                            ' column is added as a Double, and the change is logged with the file
                            ' path. This writes to the chosen file before any sequence is listed.
                            If Not MOD_FunBool_CampoExistente(fdbHistTemp, strTempTabelaTabela, "TempAmbiente") Then
                                Call Mod_SubAdicionaCampo(fdbHistTemp, strTempTabelaTabela, "TempAmbiente", DataTypeEnum.dbDouble, 2, False, False, False)
                                Dim Temp As String = "Adicionado novo campo: TempAmbient, tabela: " & strNameEquip & ": " & file
                                Call Mod_SubRegistraLogError(Temp)
                            End If
                            ' Para o projeto 4002 4001
                            If intEquipament = 19 Or intEquipament = 34 Then
                                ' IDs 19 and 34 also need a CM column, which is added and logged
                                ' the same way.
                                If Not MOD_FunBool_CampoExistente(fdbHistTemp, strTempTabelaTabela, "CM") Then
                                    Call Mod_SubAdicionaCampo(fdbHistTemp, strTempTabelaTabela, "CM", DataTypeEnum.dbDouble, 2, False, False, False)
                                    Dim Temp As String = "Adicionado novo campo: META (CM) 4002, tabela: " & strNameEquip & ": " & file
                                    Call Mod_SubRegistraLogError(Temp)
                                End If
                            End If

                            ' The list comes from "<connected name>_Grafico", which need not be
                            ' the table matched by the fallback pass. Exit Select only leaves this
                            ' Case; the code after End Select still runs.
                            strTempSequencia = "SELECT DISTINCT Sequencia FROM [" & strNameEquip & "_Grafico] ;"
                            Exit Select

                        Case 3 'Equipamento ainda não implementado

                        ' Case 4 searches a shorter list of names, with no fallback pass. It
                        ' reports an empty table with a fixed text rather than a string-table
                        ' message.
                        Case 4 'para equip. WMP511 ios fomos abrir pra verificar se a tabela é do EQ correto
                            Dim objListCount As Object
                            objListCount = .TableDefs.Count
                            For iCont = 0 To .TableDefs.Count - 1
                                If StrComp(.TableDefs(iCont).Name, "WUI211_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, "WMP511_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, "WUI211-16_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, "WMB101_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                ElseIf StrComp(.TableDefs(iCont).Name, strNameEquip & "_Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                End If
                            Next
                            If strTempTabelaTabela.Length = 0 Then
                                MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                                .Close()
                                Application.UseWaitCursor = False
                                Exit Sub
                            End If
                            ' As elsewhere, the first row's Tipo_Equip decides whether the file
                            ' belongs to the connected device.
                            objTemp1 = .OpenRecordset("SELECT * FROM [" & strTempTabelaTabela & "] ;", RecordsetTypeEnum.dbOpenDynaset)

                            If Not objTemp1.EOF Then
                                intTempEquip = objTemp1.Fields("Tipo_Equip").Value
                            Else
                                MsgBox("Arquivo com problemas ou arquivo vazio. A função não pode continuar.", MsgBoxStyle.Critical)
                                .Close()
                                Application.UseWaitCursor = False
                                Exit Sub
                            End If
                            If intTempEquip <> intEquipament Then
                                MsgBox(GetStrings(271 + gintLanguage) & " " & Funstr_GetNameDeviceFromConst(intTempEquip) & ". " & GetStrings(272 + gintLanguage) & " " _
                                   & GetStrings(273 + gintLanguage), MsgBoxStyle.Critical)
                                txtFilePath.Text = ""
                                dgridHistorico.Rows.Clear()
                                .Close()
                                Application.UseWaitCursor = False
                                Exit Sub
                            End If
                            ' For ID 4 the sequence list always comes from WMP511_Grafico,
                            ' whatever table name was matched.
                            strTempSequencia = "SELECT DISTINCT Sequencia FROM WMP511_Grafico ;"

                        ' Group IDs skip the fixed names and take the first table whose name ends
                        ' in "_Grafico". A file saved under another member of the group is still
                        ' found that way.
                        Case 36, 37, 38, 39, 41, 42
                            For iCont = 0 To .TableDefs.Count - 1
                                Dim tempArray() As String = .TableDefs(iCont).Name.ToString.Split("_")
                                Dim tempString As String = tempArray(tempArray.GetUpperBound(0))
                                Dim tempName As String = tempArray(0)
                                If StrComp(tempString, "Grafico", CompareMethod.Text) = 0 Then
                                    strTempTabelaTabela = .TableDefs(iCont).Name
                                    Exit For
                                End If
                            Next
                            If strTempTabelaTabela.Length = 0 Then
                                MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                                .Close()
                                Application.UseWaitCursor = False
                                Exit Sub
                            End If
                            objTemp1 = .OpenRecordset("SELECT * FROM [" & strTempTabelaTabela & "] ;", RecordsetTypeEnum.dbOpenDynaset)
                            ' An empty table stops the handler with the string-table message, as
                            ' in the other branches.
                            If Not objTemp1.EOF Then
                                intTempEquip = objTemp1.Fields("Tipo_Equip").Value
                            Else
                                MsgBox(GetStrings(270 + gintLanguage), MsgBoxStyle.Critical)
                                .Close()
                                Application.UseWaitCursor = False
                                Exit Sub
                            End If
                            objTemp1.Close()
                            ' A table from another group member is converted to the connected
                            ' device. Rows carrying the first row's ID are re-tagged, the table is
                            ' copied to "<connected name>_Grafico", and the old table is dropped.
                            ' The UPDATE runs first so the copy carries the new ID. The drop runs
                            ' last so the data is not removed before the copy exists. Rows holding
                            ' any other Tipo_Equip keep their value.
                            If intEquipament <> intTempEquip Then
                                .Execute("UPDATE [" & strTempTabelaTabela & "] SET Tipo_Equip = " & intEquipament & " WHERE Tipo_Equip = " & intTempEquip & "; ")

                                ' Splits the full path into file name and folder. For "C:\W\a.his"
                                ' (length 10), the name is "a.his" (length 5), and Mid keeps the
                                ' first 10 − 5 = 5 characters, "C:\W\".
                                Dim strPath As String() = file.Split("\")
                                Dim stPos As Int16 = strPath.GetUpperBound(0)
                                Dim strName As String = strPath(stPos) ' pega o nome do arquivo
                                Dim strFolder As String = Mid(file, 1, Len(file) - Len(strName)) ' pega o caminho

                                ' Source and target database are the same file. The folder and
                                ' file name are passed alongside them.
                                Call ModSub_CopiaTabela(strTempTabelaTabela, fdbHistTemp, fdbHistTemp, strFolder, strName, strNameEquip & "_Grafico")
                                Call ModSub_DeletaTabela(fdbHistTemp, strTempTabelaTabela)
                                ' After the conversion, the list query and gstructDadosTrend refer
                                ' to the new table name and to the connected ID.
                                strTempTabelaTabela = strNameEquip & "_Grafico"
                                intTempEquip = intEquipament

                            End If
                            ' Only this group and the large group above end their Case with Exit
                            ' Select. The code after End Select runs in every case.
                            strTempSequencia = "SELECT DISTINCT Sequencia FROM [" & strNameEquip & "_Grafico] ;"
                            Exit Select

                    End Select
                    'Seleciona todas as seqüências existentes
                    objTemp2 = .OpenRecordset(strTempSequencia, RecordsetTypeEnum.dbOpenDynaset)
                    ' MoveLast is called before RecordCount for the same reason as in the load
                    ' handler. With no rows the count stays 0 and the grid is left empty.
                    If Not objTemp2.EOF Then
                        objTemp2.MoveLast(0)
                        lngTempCountRecordSet = objTemp2.RecordCount
                    End If
                    objTemp2.Close()
                    ' The old rows are cleared only after the new file has passed all checks, so a
                    ' rejected file leaves the previous list in place, except an ID 4 device
                    ' mismatch, which clears both the list and the path.
                    dgridHistorico.Rows.Clear()


                    'Começa a colocar os valores no campo
                    For iCont = 1 To lngTempCountRecordSet
                        ' Every branch here queries "<connected name>_Grafico", ID 4 included. The
                        ' load handler, by contrast, uses fixed names for IDs 4, 10 and 11. IDs 3
                        ' and Case Else keep the text strTempSequencia already holds.
                        Select Case intEquipament
                            Case 1, 5, 6
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 2, 26
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 3
                            Case 4
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 10
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 11
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 12, 13, 14, 15
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 19, 34
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 22, 40
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 24, 25
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 27
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 30
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 31
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case 36, 37, 38, 39, 41, 42
                                strTempSequencia = "SELECT * FROM [" & strNameEquip & "_Grafico] WHERE Sequencia = " & iCont & "  ORDER BY Sequencia, Index ASC ;"
                            Case Else
                        End Select

                        ' Rows are built as in the load handler: first and last Date_Time in Index
                        ' order, and the full count after MoveLast.
                        objTemp2 = .OpenRecordset(strTempSequencia, RecordsetTypeEnum.dbOpenDynaset)
                        If Not objTemp2.EOF Then
                            objTemp2.MoveFirst()
                            Dim strTempStartTime As String = objTemp2.Fields("Date_Time").Value
                            objTemp2.MoveLast(0)
                            Dim lngRow As Integer = objTemp2.RecordCount
                            Dim strTempEndTime As String = objTemp2.Fields("Date_Time").Value
                            Dim row1 As String() = {objTemp2.Fields("Sequencia").Value, strTempStartTime, strTempEndTime, lngRow.ToString}
                            Me.dgridHistorico.Rows.Add(row1)
                        End If
                        objTemp2.Close()
                    Next

                    ' The database is closed before the global state is updated, so nothing stays
                    ' open once the list is shown.
                    .Close()
                End With
                'Seta os valores de Trend sem ter que abrir o arquivo de Trend
                With gstructDadosTrend
                    ' Storing the path lets the load handler rebuild this list the next time the
                    ' form opens. The size and current sequence are reset to 0 until a sequence is
                    ' shown.
                    .strPathFileHistoricoTrend = file
                    .sintSizeSequencia = 0
                    .sintHistoricoSequencia = 0
                    .sstrNameTabela = strTempTabelaTabela
                    ' This holds the ID read from the file, or the connected device's ID once a
                    ' family table (IDs 36 to 42) has been converted above.
                    .sintIdTabela = intTempEquip
                End With

                ' The path box is filled from the global value just written, so the box and
                ' gstructDadosTrend agree.
                txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend
                Application.UseWaitCursor = False
            Else
                Application.UseWaitCursor = False
            End If

        Catch e1 As Exception
            Try
                ' The field may still hold a database closed by an earlier call, for example if
                ' OpenDatabase failed this time. Close errors are therefore ignored.
                If fdbHistTemp IsNot Nothing Then fdbHistTemp.Close()
            Catch
            End Try
            ' Any failure, including one during the column or table changes, shows the same
            ' message used for a missing table.
            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
            Application.UseWaitCursor = False
        End Try

    End Sub

    ''' <summary>
    ''' Shows the selected sequence on the chart form that matches the connected device, if that
    ''' form is open. With an open chart and rows in the grid, the current row's Cells(0), the
    ''' sequence number, goes to Sub_ShowSequence. Otherwise only the global current sequence is set
    ''' to 1. IDs with no Case here, such as 10 and 40, do nothing, and this form stays open unless
    ''' Sub_ShowSequence closes it.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        'Define que tipo de arquivo que será apresentado no gráfico de Trend

        Dim intTipoEquip As Integer = 0
        Dim strTempName As String = ""


        Call Sub_GetIDandNomeEqui(intTipoEquip, strTempName)
        Select Case intTipoEquip
            Case 1, 5, 6
                ' Chart forms are looked up by name string, so a renamed chart form would no
                ' longer be detected here.
                If MGE_CheckIsFormOpened("frmWUI211_Chart") = True Then
                    ' The chart title shows the history file path while it displays recorded data.
                    frmWUI211_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        ' Cells(0).Value holds the Sequencia value read from the file. It is
                        ' converted to Integer on assignment.
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 2
                If MGE_CheckIsFormOpened("frmWUC711_Chart") = True Then
                    frmWUC711_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 3 'Equipamento ainda não implementado

            Case 4
                If MGE_CheckIsFormOpened("frmVBChartWMP511") = True Then
                    frmVBChartWMP511.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 11
                If MGE_CheckIsFormOpened("frmWMB101_Chart") = True Then
                    frmWMB101_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        ' Some branches also copy the path to the global here. Sub_ShowSequence
                        ' stores it again from txtFilePath, so both end up with the same value.
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 12, 13, 14, 15
                If MGE_CheckIsFormOpened("frmWUC401_Chart") = True Then
                    frmWUC401_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 19, 34
                If MGE_CheckIsFormOpened("frmWBT306_Chart") = True Then
                    frmWBT306_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        ' These branches store the sequence before the call as well.
                        ' Sub_ShowSequence then sets the same value again.
                        gstructDadosTrend.sintHistoricoSequencia = iSequence
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 22
                If MGE_CheckIsFormOpened("frmWUI101_Chart") = True Then
                    frmWUI101_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 24, 25
                If MGE_CheckIsFormOpened("frmWUC211_Chart") = True Then
                    frmWUC211_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 26
                If MGE_CheckIsFormOpened("frmWUC712_Chart") = True Then
                    frmWUC712_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 27
                If MGE_CheckIsFormOpened("frmWUI301_Chart") = True Then
                    frmWUI301_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 30
                If MGE_CheckIsFormOpened("frmWCC201_Chart") = True Then
                    frmWCC201_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 31
                If MGE_CheckIsFormOpened("frmWTC211_Chart") = True Then
                    frmWTC211_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            ' IDs 36–42 share one chart form, frmWMT305_Chart, and that form receives the sequence
            ' as an argument inside Sub_ShowSequence.
            Case 36, 37, 38, 39, 41, 42
                If MGE_CheckIsFormOpened("frmWMT305_Chart") = True Then
                    frmWMT305_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        gstructDadosTrend.sintHistoricoSequencia = iSequence
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Empty handler: the grid selection is read only when OK or Cancel is pressed.
    ''' </summary>
    Private Sub dgridHistorico_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgridHistorico.CellContentClick

    End Sub


    ''' <summary>
    ''' Empty handler, kept wired to the grid's RowValidated event.
    ''' </summary>
    Private Sub dgridHistorico_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgridHistorico.RowValidated

    End Sub

    ''' <summary>
    ''' Cancel still sends the selected sequence to an open chart form, the same way OK does, and
    ''' then always closes this form. Its Case list ends at 27, so for IDs 30, 31 and 36–42 it only
    ''' closes.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Dim intTipoEquip As Integer = 0
        Dim strTempName As String = ""


        ' The connected device, not the ID stored in the file, picks the chart form.
        Call Sub_GetIDandNomeEqui(intTipoEquip, strTempName)
        Select Case intTipoEquip
            Case 1, 5, 6
                If MGE_CheckIsFormOpened("frmWUI211_Chart") = True Then
                    frmWUI211_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 2
                If MGE_CheckIsFormOpened("frmWUC711_Chart") = True Then
                    frmWUC711_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 3 'Equipamento ainda não implementado

            Case 4 ' para WMP511
                If MGE_CheckIsFormOpened("frmVBChartWMP511") = True Then
                    frmVBChartWMP511.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 11
                If MGE_CheckIsFormOpened("frmWMB101_Chart") = True Then
                    frmWMB101_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 12, 13, 14, 15
                If MGE_CheckIsFormOpened("frmWUC401_Chart") = True Then
                    frmWUC401_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 19, 34
                If MGE_CheckIsFormOpened("frmWBT306_Chart") = True Then
                    frmWBT306_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 22
                If MGE_CheckIsFormOpened("frmWUI101_Chart") = True Then
                    frmWUI101_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If


            Case 24, 25
                If MGE_CheckIsFormOpened("frmWUC211_Chart") = True Then
                    frmWUC211_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 26
                If MGE_CheckIsFormOpened("frmWUC712_Chart") = True Then
                    frmWUC712_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 27
                If MGE_CheckIsFormOpened("frmWUI301_Chart") = True Then
                    frmWUI301_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim iSequence As Integer
                        iSequence = dgridHistorico.CurrentRow.Cells(0).Value
                        Call Sub_ShowSequence(iSequence)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If


        End Select

        ' Runs on every path, so the form closes even when nothing was shown.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens the history file named in txtFilePath and records it, together with the sequence
    ''' number, in gstructDadosTrend. It then starts the chart form for the connected device in
    ''' history mode, with start enabled and stop disabled. With an empty grid it instead returns
    ''' that chart form to its normal state. At the end, this form and frmPrgBar close only when
    ''' sintSizeSequencia is nonzero; within this form, only the ID 4 branch writes that value.
    ''' </summary>
    Private Sub Sub_ShowSequence(ByVal pintSequence As Integer)
        'Define que tipo de arquivo que será apresentado no gráfico de Trend

        Dim strTemp As String = ""
        Dim objTemp As Recordset

        Dim FirstRecord As Integer = 0
        Dim iLastRecord As Integer = 0
        Dim iStartLine As Short = 0

        Dim intTipoEquip As Integer = 0
        Dim strTempName As String = ""


        ' The chart form is picked by the connected device's ID, not by the ID stored with the
        ' file.
        Call Sub_GetIDandNomeEqui(intTipoEquip, strTempName)

        If dgridHistorico.Rows.Count > 0 Then
            ' The file is reopened from the path shown in the box and closed again after the chart
            ' routine returns. Errors are not caught in this method.
            fdbHistTemp = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
            gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
            ' iStartLine is a Short, so sequence numbers must not exceed 32767. A larger value
            ' raises an overflow on this assignment.
            iStartLine = pintSequence
            ' The chart routines below are called after this global has been set to the chosen
            ' sequence.
            gstructDadosTrend.sintHistoricoSequencia = iStartLine
            Select Case intTipoEquip
                Case 1, 5, 6
                    With frmWUI211_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubHistoricoWUI211Chart()
                    End With


                Case 2 'Apresenta o WUC711

                    With frmWUC711_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubHistoricoWUC711Chart()
                    End With


                Case 3 'Equipamento ainda não implementado

                Case 4 'Apresenta o WMP511

                    ' ID 4 reads the index range itself: the first and last Index of the sequence
                    ' in WMP511_Grafico become the scroll bar limits. For example, Index values
                    ' 120 to 479 give Minimum 120, Maximum 479, Value 120 and sintSizeSequencia
                    ' 479.
                    strTemp = "SELECT * FROM WMP511_Grafico WHERE Sequencia = " & iStartLine & " ORDER BY Sequencia, Index ASC ;"
                    objTemp = fdbHistTemp.OpenRecordset(strTemp, RecordsetTypeEnum.dbOpenDynaset)
                    If Not objTemp.EOF Then
                        objTemp.MoveFirst()
                        FirstRecord = objTemp.Fields("Index").Value
                        objTemp.MoveLast(0) 'Last Record
                        iLastRecord = objTemp.Fields("Index").Value


                        With frmVBChartWMP511.VbChartWin1.Chart
                            ' Existing series are removed and the layout recalculated before the
                            ' new range is set.
                            .RemoveAllSeries()
                            .RecalcLayout()
                        End With

                        gstructDadosTrend.sintSizeSequencia = iLastRecord
                        frmVBChartWMP511.HScrollBar1.Minimum = FirstRecord
                        frmVBChartWMP511.HScrollBar1.Maximum = iLastRecord
                        frmVBChartWMP511.HScrollBar1.Value = FirstRecord
                        objTemp.MoveFirst()
                    End If
                    ' If the sequence has no rows, the scroll bar keeps its old range and
                    ' sintSizeSequencia is not written here.
                    objTemp.Close()


                    With frmVBChartWMP511
                        .cmdStart.Enabled = True
                        .cmdStop.Enabled = False
                        ' The scroll bar is enabled only after its range has been set from the
                        ' file.
                        .Sub_UpdateScrollBarGrafico(1)
                        .HScrollBar1.Enabled = True
                        .Text = txtFilePath.Text
                    End With

                Case 11

                    With frmWMB101_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubHistoricoWMB101Chart()
                    End With

                Case 12, 13, 14, 15  'Apresenta o WUC401

                    With frmWUC401_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubUpdateWUC401Chart()
                    End With


                Case 19, 34  'Apresenta o WBT306

                    With frmWBT306_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        ' Only the 19/34 and 36–42 branches pass the sequence as an argument. The
                        ' others call their routine with no argument, after the sequence has been
                        ' stored in gstructDadosTrend.
                        .SubUpdateWBT306Chart(iStartLine)
                    End With


                Case 22  'Apresenta o WUI101

                    With frmWUI101_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubHistoricoWUI101Chart()
                    End With


                Case 24, 25    'Apresenta o WUI211-16 (Condução)

                    With frmWUC211_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubHistoricoWUC211Chart()
                    End With


                Case 26 'Apresenta o WUC712

                    With frmWUC712_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubHistoricoWUC712Chart()
                    End With


                ' ID 27 has no history action here, although its chart form is reset in the
                ' empty-grid branch below.
                Case 27    'Apresenta o WUI301

                Case 30
                    'Apresenta o WCC201

                    With frmWCC201_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubHistoricoWCC201Chart()
                    End With


                Case 31
                    'Apresenta o WTC211

                    With frmWTC211_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubHistoricoWTC211Chart()
                    End With


                Case 36, 37, 38, 39, 41, 42

                    With frmWMT305_Chart
                        .cmdIniciar.Enabled = True
                        .cmdParar.Enabled = False
                        .SubUpdateWMT305Chart(iStartLine)
                    End With

                Case Else
            End Select

            ' The chart routines above run while this database is still open.
            fdbHistTemp.Close()

        Else
            ' With an empty grid, the chart form goes back to its normal state. Start and stop are
            ' both enabled, the history button caption is reset to base string 128 (the same base
            ' index as this form's title), and the chart title is cleared.
            Select Case intTipoEquip
                Case 1, 5, 6 'Apresenta o WUI211
                    frmWUI211_Chart.cmdIniciar.Enabled = True
                    frmWUI211_Chart.cmdParar.Enabled = True
                    frmWUI211_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUI211_Chart.Text = ""
                Case 2 'Apresenta o WUC711
                    frmWUC711_Chart.cmdIniciar.Enabled = True
                    frmWUC711_Chart.cmdParar.Enabled = True
                    frmWUC711_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUC711_Chart.Text = ""
                Case 3 'Equipamento ainda não implementado

                Case 4 'Apresenta o WMP511
                    frmVBChartWMP511.cmdStart.Enabled = True
                    frmVBChartWMP511.cmdStop.Enabled = True
                    frmVBChartWMP511.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    ' ID 4 also disables its scroll bar, since no sequence range is loaded.
                    frmVBChartWMP511.HScrollBar1.Enabled = False
                    frmVBChartWMP511.Text = ""


                Case 11
                    frmWMB101_Chart.cmdIniciar.Enabled = True
                    frmWMB101_Chart.cmdParar.Enabled = True
                    frmWMB101_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWMB101_Chart.Text = ""
                Case 12, 13, 14, 15 'Apresenta o WUC401
                    frmWUC401_Chart.cmdIniciar.Enabled = True
                    frmWUC401_Chart.cmdParar.Enabled = True
                    frmWUC401_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUC401_Chart.Text = ""
                Case 19, 34 'Apresenta o WBT306
                    frmWBT306_Chart.cmdIniciar.Enabled = True
                    frmWBT306_Chart.cmdParar.Enabled = True
                    frmWBT306_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWBT306_Chart.Text = ""
                Case 22 'Apresenta o WUI101
                    frmWUI101_Chart.cmdIniciar.Enabled = True
                    frmWUI101_Chart.cmdParar.Enabled = True
                    frmWUI101_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUI101_Chart.Text = ""


                Case 24, 25 'Apresenta o WUI211-16 (Condução)
                    frmWUC211_Chart.cmdIniciar.Enabled = True
                    frmWUC211_Chart.cmdParar.Enabled = True
                    frmWUC211_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUC211_Chart.Text = ""
                Case 26 'Apresenta o WUC712
                    frmWUC712_Chart.cmdIniciar.Enabled = True
                    frmWUC712_Chart.cmdParar.Enabled = True
                    frmWUC712_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUC712_Chart.Text = ""
                Case 27 'Apresenta o WUI301
                    frmWUI301_Chart.cmdIniciar.Enabled = True
                    frmWUI301_Chart.cmdParar.Enabled = True
                    frmWUI301_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUI301_Chart.Text = ""
                Case 30 ' Apresenta o WCC201
                    frmWCC201_Chart.cmdIniciar.Enabled = True
                    frmWCC201_Chart.cmdParar.Enabled = True
                    frmWCC201_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWCC201_Chart.Text = ""
                Case 31 'Apresenta o WTC211
                    frmWTC211_Chart.cmdIniciar.Enabled = True
                    frmWTC211_Chart.cmdParar.Enabled = True
                    frmWTC211_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWTC211_Chart.Text = ""
                Case 36, 37, 38, 39, 41, 42
                    'Aqui deve se tratar como se fosse um único equipamento rígido
                    'FM20LCD - FC402 - FC403 - FC404
                    'PI40LCD - FC404 - FC405 - FC407 - FC414 - FC415
                    frmWMT305_Chart.cmdIniciar.Enabled = True
                    frmWMT305_Chart.cmdParar.Enabled = True
                    frmWMT305_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWMT305_Chart.Text = ""
            End Select
        End If
        ' A zero size leaves this form and the progress bar open. Otherwise the size is passed to
        ' gstrucChart.TPontosHis and both forms close.
        If gstructDadosTrend.sintSizeSequencia = 0 Then Exit Sub
        gstrucChart.TPontosHis = gstructDadosTrend.sintSizeSequencia
        frmPrgBar.Close()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Creates a new history file. It asks for a name, deletes any existing file with that name,
    ''' creates the database, copies "&lt;connected name&gt;_Grafico" from the working database
    ''' gdbTrab into it, and records the new path in gstructDadosTrend. It then clears this form's
    ''' list and, for IDs 1, 2, 4, 5 and 6, the open chart's series and text boxes.
    ''' </summary>
    Private Sub cmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNovo.Click
        Dim strTempTabelaTabela As String = ""
        Dim iCont2 As Short
        Dim intTipoEquip As Integer = 0
        Dim strFileName As String = ""
        Dim openFileDialog1 As New SaveFileDialog()
        Dim strPath As String = String.Empty

        Dim strIteral As String = ""
        Dim iCompare As Integer = 0
        Dim blCompare As Boolean = False

        ' This local handle hides the shared field, so the other methods' fdbHistTemp is left
        ' untouched.
        Dim fdbHistTemp As Database

        ' Here the device name comes back in strTempTabelaTabela, and it serves as the table-name
        ' prefix.
        Call Sub_GetIDandNomeEqui(intTipoEquip, strTempTabelaTabela)
        'Abre o kernel do Banco de Dados por ex.: .mdb .nort ...
        Try
            openFileDialog1.InitialDirectory = gstrAppPath + "Working"
            openFileDialog1.Filter = "Files (*.his)|*.his"
            openFileDialog1.Title = GetStrings(138 + gintLanguage)

            ' Cancelling the dialog leaves everything unchanged.
            If openFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                strPath = openFileDialog1.FileName

                Dim fi As FileInfo = My.Computer.FileSystem.GetFileInfo(strPath)

                ' Any existing file is deleted before creation. The dialog's overwrite prompt,
                ' which is on by default, is the only confirmation.
                If fi.Exists = True Then
                    Kill(fi.FullName)
                End If
                ' The database must be created before OpenDatabase can open it. The folder is
                ' passed with a trailing backslash and the name separately.
                ModSub_CriaBancoDeDados(fi.DirectoryName & "\", fi.Name, True, blCompare, ".His")
                fdbHistTemp = DAODBEngine_definst.OpenDatabase(strPath)
                ' The device table is copied from gdbTrab under the same name, so the new file
                ' contains the table name that the open handler looks for.
                Call ModSub_CopiaTabela(strTempTabelaTabela & "_Grafico", gdbTrab, fdbHistTemp, fi.DirectoryName & "\", fi.Name, strTempTabelaTabela + "_Grafico")
                With fdbHistTemp
                    .Close()
                End With

                'Define o nome e o caminho do arquivo que será aberto no Trend e limpa o campo
                With gstructDadosTrend
                    ' Size and sequence are reset to 0. The table name and ID are set only in the
                    ' 36–42 branch below; for other IDs they keep the values of the last opened
                    ' file.
                    .strPathFileHistoricoTrend = strPath
                    .sintSizeSequencia = 0
                    .sintHistoricoSequencia = 0
                End With
                txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend
                ' The grid is cleared and the new file is not read here, so the list stays empty
                ' until the file is opened again.
                dgridHistorico.Rows.Clear()
                'Apaga os dados do campo antigo
                Select Case intTipoEquip
                    Case 1, 2, 5, 6
                        If MGE_CheckIsFormOpened("frmVBChart") = True Then
                            With frmVBChart.VbChartWin1.Chart
                                .RemoveAllSeries()
                                .RecalcLayout()
                            End With
                            ' Text boxes 1 to Length − 1 are cleared, and index 0 is left as it
                            ' is.
                            For iCont2 = 1 To frmVBChart.fArrayOfTextBox.Length - 1
                                frmVBChart.fArrayOfTextBox(iCont2).Text = String.Empty
                            Next
                        End If

                    Case 3 'Equipamento ainda não implementado

                    Case 4
                        If MGE_CheckIsFormOpened("frmVBChartWMP511") = True Then
                            With frmVBChartWMP511.VbChartWin1.Chart
                                .RemoveAllSeries()
                                .RecalcLayout()
                            End With
                            For iCont2 = 1 To frmVBChartWMP511.fArrayOfTextBoxWMP511.Length - 1
                                frmVBChartWMP511.fArrayOfTextBoxWMP511(iCont2).Text = String.Empty
                            Next
                        End If

                    ' These branches only check whether the chart form is open and do nothing
                    ' more.
                    Case 10

                        If MGE_CheckIsFormOpened("frmI200_Chart") Then

                        End If

                    Case 11
                        If MGE_CheckIsFormOpened("frmWMB101_Chart") Then

                        End If
                    Case 12, 13, 14, 15
                        If MGE_CheckIsFormOpened("frmWUC401_Chart") Then

                        End If

                    Case 19, 34
                        If MGE_CheckIsFormOpened("frmWBT306_Chart") Then

                        End If

                    Case 22, 40
                        If MGE_CheckIsFormOpened("frmWUI101_Chart") Then

                        End If

                    Case 24, 25
                        If MGE_CheckIsFormOpened("frmWUC211_Chart") Then

                        End If

                    Case 27
                        If MGE_CheckIsFormOpened("frmWUI301_Chart") Then

                        End If

                    ' For the 36–42 group, the table name and ID are also recorded, so
                    ' gstructDadosTrend describes the new file the same way cmdOpen_Click would
                    ' after opening it.
                    Case 36, 37, 38, 39, 41, 42
                        With gstructDadosTrend
                            .strPathFileHistoricoTrend = strPath
                            .sintSizeSequencia = 0
                            .sintHistoricoSequencia = 0
                            .sstrNameTabela = strTempTabelaTabela & "_Grafico"
                            .sintIdTabela = intTipoEquip
                        End With

                End Select
            End If
        Catch e1 As Exception
            ' Errors from the dialog, the deletion, the creation or the copy all end with this one
            ' message.
            MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)

        End Try

    End Sub

End Class
