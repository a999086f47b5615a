' Lists the recording sequences stored in a history (.his) DAO database for the device currently
' chosen in Mod_Comm, and passes a chosen sequence to that device's chart form. On load it reopens
' the path remembered in gstructDadosTrend. The cmdExistente handler lets the user pick a file,
' checks its graph table against the device type, may add columns or convert the table, and on
' success records the file in gstructDadosTrend. cmdNovo creates a fresh history file from the
' working database's graph table. Each listing adds one grid row per sequence, holding the
' sequence number, the first and last Date_Time, and the row count. OK and Cancel send the
' selected row's sequence through Sub_ShowSequence, which reopens the file, stores the sequence in
' gstructDadosTrend and calls the matching chart routine.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class frmHistorico

    ''' <summary>
    ''' Class-level database handle, shared by cmdOpen_Click and Sub_ShowSequence. Each of them
    ''' opens a file into it and closes it before a normal return. The Load handler declares its own
    ''' local with the same name, so it never reads or writes this field.
    ''' </summary>
    Private fdbHistTemp As DAO.Database

    ''' <summary>
    ''' Makes the form an MDI child of the default frmMain instance and shows that parent. It then
    ''' applies the language captions, all before the Load event lists any file.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
        ' Runs after InitializeComponent because it writes the four grid column headers, and those
        ' columns exist only once the designer code has built the grid.
        Call sub_UpdateLanguage_frmHistorico()
        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Re-lists the history file already remembered in gstructDadosTrend, so reopening the form
    ''' shows the earlier choice. If no path is stored, it returns before touching the grid or the
    ''' path box.
    ''' </summary>
    Private Sub frmHistorico_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' This local hides the class field. The Catch passes this local to Sub_CloseDatabase, and
        ' it is still Nothing if the failure happened before OpenDatabase.
        Dim fdbHistTemp As DAO.Database = Nothing
        Try

            ' Nothing is tested first because reading Length on a Nothing string would throw. An
            ' empty string then exits through the next test.
            If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then Exit Sub

            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then Exit Sub

            ' The path box is filled before the open. If OpenDatabase fails, the path stays
            ' visible while the Catch shows its fixed error text.
            txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend

            fdbHistTemp = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            Dim fstrSQL As String = ""
            Dim fstrTipoView As DAO.Recordset
            Dim fDadosComm As DAO.Recordset

            Dim fintSize As Integer = 0
            Dim fintIndexDB As Integer = 0
            Dim fintTipoEquipTemp As Integer = 0

            Dim fintTipoEquip As Integer = 0
            Dim fstrTipoEquip As String = ""

            ' Fills the numeric device id and its name by reference. The name is joined with
            ' "_Grafico" to build table names, so a name N gives the table [N_Grafico] in every
            ' query below.
            Call Mod_Comm.Sub_GetIDandNomeEqui(fintTipoEquip, fstrTipoEquip)

            ' Two groups are handled: most device families go through the first case, and WMP511
            ' gets its own case because its listing query uses the fixed WMP511_Grafico name. Both
            ' cases validate the file the same way before fstrSQL is set.
            Select Case fintTipoEquip

                Case Device.WUI211, Device.WUC711, Device.WUI212, Device.WUI212M,
                     Device.I200, Device.WMB101, Device.WUC401, Device.WUC402,
                     Device.WUC403, Device.WUC404, Device.WBT306, Device.WUI101,
                     Device.WUC211, Device.WUC212, Device.WUC712, Device.WUI301,
                     Device.WCC201, Device.WTC211, DEVICE_MULTIPASS,
                     Device.Wmt305, Device.Wmt305i, Device.WMT315, Device.WMT302N,
                     Device.WUI101Ex, Device.WMT302NA, Device.WMT692

                    Dim fstrGraficoWUI211 As String = ""
                    Dim fintCountWUI211 As Integer = fdbHistTemp.TableDefs.Count
                    ' Stops at the first table whose name equals, ignoring case (vbTextCompare),
                    ' one of the fixed graph-table names or the device's own name plus "_Grafico".
                    ' Which table wins depends on the order of TableDefs, not on the order of the
                    ' ElseIf tests.
                    For fintIndexDB = 0 To fdbHistTemp.TableDefs.Count - 1
                        If StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUI211_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WMP511_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUI211-16_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUC711_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WMB101_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "I200_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, fstrTipoEquip & "_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        End If
                    Next
                    ' No graph table was found. The file is closed and the handler returns,
                    ' leaving the grid and the path box as they were.
                    If fstrGraficoWUI211.Length = 0 Then
                        MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                        fdbHistTemp.Close()
                        Exit Sub
                    End If

                    ' The file's device type is taken from the Tipo_Equip field of the first
                    ' record only. Later rows are not checked.
                    fDadosComm = fdbHistTemp.OpenRecordset("SELECT * FROM [" & fstrGraficoWUI211 & "] ;")
                    If Not fDadosComm.EOF Then
                        fintTipoEquipTemp = fDadosComm.Fields("Tipo_Equip").Value
                    Else
                        ' The graph table exists but has no rows. Here EOF right after the open
                        ' means the table is empty.
                        MsgBox(GetStrings(270 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                        fdbHistTemp.Close()
                        Exit Sub
                    End If

                    ' This check is strict equality. cmdOpen_Click also accepts related types in
                    ' 36 to 39, 41 and 42, so a file accepted there can be rejected here when the
                    ' form is reopened. The sequence list is then read from the device's own table
                    ' name, not from the table the scan matched.
                    If fintTipoEquipTemp = fintTipoEquip Then
                        fstrSQL = "SELECT DISTINCT Sequencia FROM [" & fstrTipoEquip & "_Grafico] ;"
                    Else
                        ' The message names the device found in the file, using
                        ' Funstr_GetNameDeviceFromConst. The path box is cleared, but the grid is
                        ' not; a freshly loaded form has no rows yet.
                        MsgBox(GetStrings(271 + gintLanguage) & " " & Funstr_GetNameDeviceFromConst(fintTipoEquipTemp) & ". " &
                               GetStrings(272 + gintLanguage) & " " & GetStrings(273 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                        Me.txtFilePath.Text = ""
                        fdbHistTemp.Close()
                        Exit Sub
                    End If

                ' Same scan and type check as the first case. The difference is that the sequence
                ' list always comes from the fixed WMP511_Grafico table, whichever table name
                ' matched.
                Case Device.WMP511

                    Dim fstrGraficoWUI211 As String = ""
                    Dim fintCountWUI211 As Object = fdbHistTemp.TableDefs.Count
                    For fintIndexDB = 0 To fdbHistTemp.TableDefs.Count - 1
                        If StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUI211_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WMP511_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUI211-16_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUC711_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WMB101_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "I200_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, fstrTipoEquip & "_Grafico", vbTextCompare) = 0 Then
                            fstrGraficoWUI211 = fdbHistTemp.TableDefs(fintIndexDB).Name
                            Exit For
                        End If
                    Next
                    If fstrGraficoWUI211.Length = 0 Then
                        MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                        fdbHistTemp.Close()
                        Exit Sub
                    End If

                    fDadosComm = fdbHistTemp.OpenRecordset("SELECT * FROM [" & fstrGraficoWUI211 & "] ;")
                    If Not fDadosComm.EOF Then
                        fintTipoEquipTemp = fDadosComm.Fields("Tipo_Equip").Value
                    Else
                        MsgBox(GetStrings(270 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                        fdbHistTemp.Close()
                        Exit Sub
                    End If

                    If fintTipoEquipTemp = fintTipoEquip Then
                        fstrSQL = "SELECT DISTINCT Sequencia FROM WMP511_Grafico ;"
                    Else
                        MsgBox(GetStrings(271 + gintLanguage) & " " & Funstr_GetNameDeviceFromConst(fintTipoEquipTemp) & ". " &
                               GetStrings(272 + gintLanguage) & " " & GetStrings(273 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                        Me.txtFilePath.Text = ""
                        fdbHistTemp.Close()
                        Exit Sub
                    End If

            End Select

            ' SELECT DISTINCT returns one row per sequence number. DAO's RecordCount only counts
            ' rows visited so far, so MoveLast is needed before reading it. An empty result leaves
            ' fintSize at 0, and the grid ends up empty.
            fstrTipoView = fdbHistTemp.OpenRecordset(fstrSQL)

            If Not fstrTipoView.EOF Then
                fstrTipoView.MoveLast()
                fintSize = fstrTipoView.RecordCount
            End If

            fstrTipoView.Close()

            ' The grid is emptied only after the file has passed every check. A rejected file
            ' therefore leaves the earlier rows in place.
            Me.dgridHistorico.Rows.Clear()

            ' The sequences are assumed to be numbered 1 to the count of distinct values. For
            ' example, stored sequences 1, 2 and 5 give fintSize 3: 1 and 2 are listed, 3 returns
            ' no rows and adds nothing, and 5 is never queried.
            For fintIndexDB = 1 To fintSize

                ' Every case builds the same query except WMP511, I200 and WMB101, which use fixed
                ' table names. Ordering by Index makes the first and last rows the start and end
                ' of the sequence.
                Select Case fintTipoEquip

                    Case Device.WUI211, Device.WUI212, Device.WUI212M
                        fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                    Case Device.WUC711, Device.WUC712
                        fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"
                    Case Device.WMP511
                        fstrSQL = "SELECT * FROM WMP511_Grafico WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"
                    Case Device.I200
                        fstrSQL = "SELECT * FROM I200_Grafico WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"
                    Case Device.WMB101
                        fstrSQL = "SELECT * FROM WMB101_Grafico WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"
                    Case Device.WUC401, Device.WUC402, Device.WUC403, Device.WUC404
                        fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"
                    Case Device.WBT306, DEVICE_MULTIPASS
                        fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"
                    Case Device.WUI101
                        fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"
                    Case Device.WUC211, Device.WUC212
                        fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"
                    Case Device.WUI301, Device.WCC201, Device.WTC211, Device.WUI101Ex
                        fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"
                    Case Device.Wmt305, Device.Wmt305i, Device.WMT315, Device.WMT302N, Device.WMT302NA, Device.WMT692

                        fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                End Select

                ' A sequence number with no rows skips the grid row, but its recordset is still
                ' closed below.
                fDadosComm = fdbHistTemp.OpenRecordset(fstrSQL)

                If Not fDadosComm.EOF Then
                    fDadosComm.MoveFirst()
                    ' Date_Time is turned into a String implicitly, which Option Strict Off
                    ' allows. The grid then shows the value's default string form.
                    Dim fstrTime As String = fDadosComm.Fields("Date_Time").Value
                    fDadosComm.MoveLast()
                    ' After MoveLast, RecordCount is the full number of rows in this sequence. For
                    ' example, 120 samples give the row values "seq", start time, end time and
                    ' "120".
                    Dim fintCount As Integer = fDadosComm.RecordCount
                    Dim fstrTimeEnd As String = fDadosComm.Fields("Date_Time").Value

                    ' The order of the four values must match the four grid columns captioned in
                    ' sub_UpdateLanguage_frmHistorico: sequence, start, end and count.
                    Dim fstrValues = New String() {fDadosComm.Fields("Sequencia").Value, fstrTime, fstrTimeEnd, fintCount.ToString}
                    dgridHistorico.Rows.Add(fstrValues)
                End If

                fDadosComm.Close()
            Next

            fdbHistTemp.Close()

        Catch ex As Exception
            ' Sub_CloseDatabase accepts Nothing and ignores errors from Close, so it is called
            ' whether or not the open succeeded. The message is fixed text, not a GetStrings
            ' entry.
            Sub_CloseDatabase(fdbHistTemp)
            MsgBox("Erro ao processar comando.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Each caption is GetStrings at a base index plus gintLanguage. The base picks the text and
    ''' the offset picks the language. Columns 0 to 3 must exist, which is why the constructor calls
    ''' this only after InitializeComponent.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmHistorico()
        Me.Text = GetStrings(128 + gintLanguage)
        lblFile.Text = GetStrings(140 + gintLanguage)
        dgridHistorico.Columns(0).HeaderText = GetStrings(143 + gintLanguage)
        dgridHistorico.Columns(1).HeaderText = GetStrings(144 + gintLanguage)
        dgridHistorico.Columns(2).HeaderText = GetStrings(145 + gintLanguage)
        dgridHistorico.Columns(3).HeaderText = GetStrings(146 + gintLanguage)
    End Sub

    ''' <summary>
    ''' Handles cmdExistente. The user picks a .his file, which is validated, possibly changed,
    ''' listed, and then remembered in gstructDadosTrend. The wait cursor is set here, and the error
    ''' exits below turn it off before Exit Sub.
    ''' </summary>
    Private Sub cmdOpen_Click(sender As System.Object, e As System.EventArgs) Handles cmdExistente.Click
        Application.UseWaitCursor = True
        Dim fstrFileName As String

        Dim fOpenDlg As New OpenFileDialog

        Try
            ' The folder name is appended directly, so gstrAppPath needs to end with a path
            ' separator for this to point inside the application folder.
            fOpenDlg.InitialDirectory = gstrAppPath & "Working"
            fOpenDlg.Filter = "Files (*.his)|*.his"
            fOpenDlg.FilterIndex = 2
            ' RestoreDirectory puts the process's current directory back after the dialog closes,
            ' so choosing a file here does not change relative paths used elsewhere.
            fOpenDlg.RestoreDirectory = True
            fOpenDlg.Title = GetStrings(147 + gintLanguage)
            If (fOpenDlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then

                fstrFileName = fOpenDlg.FileName

                Dim strWorkDir As String = fstrFileName

                ' The file is opened into the class field, which lets the Catch close it through
                ' Sub_CloseDatabase. Several branches below change this file's schema or data.
                fdbHistTemp = DAODBEngine_definst.OpenDatabase(strWorkDir)

                Dim fstrSQL As String = ""
                Dim fstrTipoView As DAO.Recordset
                Dim fDadosComm As DAO.Recordset

                Dim fintSize As Integer = 0
                Dim fintIndexDB As Integer = 0
                Dim fintTipoEquipTemp As Integer = 0

                Dim fstrGraficoTemp As String = ""
                Dim fintTipoEquip As Integer = 0
                Dim fstrTipoEquip As String = ""

                Call Mod_Comm.Sub_GetIDandNomeEqui(fintTipoEquip, fstrTipoEquip)
                Select Case fintTipoEquip

                    ' The general branch. It first tries the fixed names and the device's own
                    ' table name, then falls back to any table whose name ends in "_Grafico".
                    Case Device.WUI211, Device.WUC711, Device.WUI212, Device.WUI212M,
                         Device.I200, Device.WMB101, Device.WUC401, Device.WUC402,
                         Device.WUC403, Device.WUC404, Device.WBT306, Device.WUI101,
                         Device.WUC211, Device.WUC212, Device.WUC712, Device.WUI301,
                         Device.WCC201, Device.WTC211, DEVICE_MULTIPASS, Device.WUI101Ex

                        For fintIndexDB = 0 To fdbHistTemp.TableDefs.Count - 1

                            If StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUI211_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WMP511_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUI211-16_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUC711_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "I200_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WMB101_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, fstrTipoEquip & "_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            End If
                        Next

                        ' The fallback splits each table name on underscores and compares only the
                        ' last part with "Grafico", ignoring case. For example, "A_B_Grafico"
                        ' gives A, B, Grafico and matches. A name without an underscore is
                        ' compared as a whole.
                        If fstrGraficoTemp.Length = 0 Then
                            For fintIndexDB = 0 To fdbHistTemp.TableDefs.Count - 1
                                Dim fstrTempTableName() As String = fdbHistTemp.TableDefs(fintIndexDB).Name.ToString.Split("_"c)
                                If StrComp(fstrTempTableName(fstrTempTableName.GetUpperBound(0)), "Grafico", vbTextCompare) = 0 Then
                                    fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                    Exit For
                                End If
                            Next
                            If fstrGraficoTemp.Length = 0 Then
                                MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                                fdbHistTemp.Close()
                                Application.UseWaitCursor = False
                                Exit Sub
                            End If
                        End If

                        ' Busca qual é o tipo de equipphamento de acordo com o nome da tabela do Grafico //
                        ' De acordo com o formado às tabelas que começam com o tipo de equipamento _Grafico //
                        fDadosComm = fdbHistTemp.OpenRecordset("SELECT * FROM [" & fstrGraficoTemp & "] ;")
                        ' EOF right after the open means the graph table is empty. The stored type
                        ' cannot be read, so the file is rejected.
                        If Not fDadosComm.EOF Then
                            fintTipoEquipTemp = fDadosComm.Fields("Tipo_Equip").Value
                        Else
                            MsgBox(GetStrings(270 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                            fdbHistTemp.Close()
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If
                        fDadosComm.Close()

                        ' A stored type that differs from the current device is still accepted
                        ' when both are 36 to 39, 41 or 42. In VB, And binds tighter than Or, so
                        ' each test reads (36 to 39) Or 41 Or 42. For example, a stored 38 passes
                        ' for a current 36, and a stored 40, or any other type with a current 40,
                        ' stops here. These are compared as raw numbers, not through the
                        ' Device names.
                        If fintTipoEquipTemp <> fintTipoEquip AndAlso Not ((fintTipoEquip >= 36 And fintTipoEquip <= 39 Or fintTipoEquip = 41 Or fintTipoEquip = 42) And (fintTipoEquipTemp >= 36 And fintTipoEquipTemp <= 39 Or fintTipoEquipTemp = 41 Or fintTipoEquipTemp = 42)) Then
                            MsgBox(GetStrings(271 + gintLanguage) & " " & Funstr_GetNameDeviceFromConst(fintTipoEquipTemp) & ". " &
                                   GetStrings(272 + gintLanguage) & " " & GetStrings(273 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                            fdbHistTemp.Close()
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If
                        ' Older files that lack a TempAmbiente Double column get one added, and
                        ' the addition is logged with the device name and the file path. This
                        ' writes to the chosen file even if the later listing fails.
                        If Not (MOD_FunBool_CampoExistente(fdbHistTemp, fstrGraficoTemp, "TempAmbiente")) Then ' Adicionando novo campo TempAmbiente
                            Mod_SubAdicionaCampo(fdbHistTemp, fstrGraficoTemp, "TempAmbiente", DAO.DataTypeEnum.dbDouble, 2, False, False, False)
                            Mod_SubRegistraLogError("Adicionado novo campo: TempAmbient, tabela: " & fstrTipoEquip & ": " & fstrFileName)
                        End If


                        ' Device ids 19 and 34, compared as raw numbers, also get a CM Double
                        ' column when it is missing. This is logged the same way.
                        If fintTipoEquip = 19 Or fintTipoEquip = 34 Then
                            If Not (MOD_FunBool_CampoExistente(fdbHistTemp, fstrGraficoTemp, "CM")) Then ' Adicionando novo campo META do percentual do  Agua do Combustivel (CM)
                                Mod_SubAdicionaCampo(fdbHistTemp, fstrGraficoTemp, "CM", DAO.DataTypeEnum.dbDouble, 2, False, False, False)
                                Mod_SubRegistraLogError("Adicionado novo campo: META (CM) 4002, tabela: " & fstrTipoEquip & ": " & fstrFileName)
                            End If
                        End If

                        ' The listing reads the device's own table name even when a fixed name or
                        ' the fallback matched a different table. If [N_Grafico] does not exist,
                        ' OpenRecordset raises, and the Catch shows message 269.
                        fstrSQL = "SELECT DISTINCT Sequencia FROM [" & fstrTipoEquip & "_Grafico] ;"

                    ' The WMP511 branch has a shorter fixed-name list and no suffix fallback. Any
                    ' other table name leads to message 269.
                    Case Device.WMP511

                        ' Busca qual é o tipo de equipphamento de acordo com o nome da tabela do Grafico //
                        ' De acordo com o formado às tabelas que começam com o tipo de equipamento _Grafico //
                        Dim iTableCont As Object = fdbHistTemp.TableDefs.Count
                        For fintIndexDB = 0 To fdbHistTemp.TableDefs.Count - 1

                            If StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUI211_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WMP511_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WUI211-16_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, "WMB101_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            ElseIf StrComp(fdbHistTemp.TableDefs(fintIndexDB).Name, fstrTipoEquip & "_Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            End If
                        Next

                        If fstrGraficoTemp.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            fdbHistTemp.Close()
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If

                        ' Busca qual é o tipo de equipphamento de acordo com o nome da tabela do Grafico //
                        ' De acordo com o formado às tabelas que começam com o tipo de equipamento _Grafico //
                        fDadosComm = fdbHistTemp.OpenRecordset("SELECT * FROM [" & fstrGraficoTemp & "] ;")
                        If Not fDadosComm.EOF Then
                            fintTipoEquipTemp = fDadosComm.Fields("Tipo_Equip").Value
                        Else
                            ' The empty-table message here is fixed text, not GetStrings(270) as
                            ' in the other branches.
                            MsgBox("Arquivo com problemas ou arquivo vazio. A função não pode continuar.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                            fdbHistTemp.Close()
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If

                        ' This check is strict, as in the load path; on a mismatch the name box and
                        ' the list are cleared.
                        If fintTipoEquipTemp <> fintTipoEquip Then
                            MsgBox(GetStrings(271 + gintLanguage) & " " & Funstr_GetNameDeviceFromConst(fintTipoEquipTemp) & ". " &
                                   GetStrings(272 + gintLanguage) & " " & GetStrings(273 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                            Me.txtFilePath.Text = ""
                            Me.dgridHistorico.Rows.Clear()
                            fdbHistTemp.Close()
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If

                        fstrSQL = "SELECT DISTINCT Sequencia FROM WMP511_Grafico ;"

                    ' For this family the first table whose last underscore part is "Grafico" is
                    ' taken, ignoring case, with no preference for fixed names. A file whose type
                    ' differs is converted rather than rejected.
                    Case Device.Wmt305, Device.Wmt305i, Device.WMT315, Device.WMT302N, Device.WMT302NA, Device.WMT692

                        For fintIndexDB = 0 To fdbHistTemp.TableDefs.Count - 1
                            Dim fstrTempTableName() As String = fdbHistTemp.TableDefs(fintIndexDB).Name.ToString.Split("_"c)
                            Dim fstrTempTipEquip As String = fstrTempTableName(fstrTempTableName.GetUpperBound(0))
                            Dim fstrTempEquip As String = fstrTempTableName(0)
                            If StrComp(fstrTempTipEquip, "Grafico", vbTextCompare) = 0 Then
                                fstrGraficoTemp = fdbHistTemp.TableDefs(fintIndexDB).Name
                                Exit For
                            End If
                        Next

                        If fstrGraficoTemp.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            fdbHistTemp.Close()
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If

                        ' Busca qual é o tipo de equipphamento de acordo com o nome da tabela do Grafico //
                        ' De acordo com o formado às tabelas que começam com o tipo de equipamento _Grafico //
                        fDadosComm = fdbHistTemp.OpenRecordset("SELECT * FROM [" & fstrGraficoTemp & "] ;")
                        If Not fDadosComm.EOF Then
                            fintTipoEquipTemp = fDadosComm.Fields("Tipo_Equip").Value
                        Else
                            MsgBox(GetStrings(270 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                            fdbHistTemp.Close()
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If
                        fDadosComm.Close()

                        ' Conversion to the current device. The Tipo_Equip values are rewritten
                        ' first, so the copy carries the new id. The table is copied under
                        ' [N_Grafico] before the source is deleted, so the data always exists in
                        ' one table. The last two assignments keep the later listing and the
                        ' global state pointing at the renamed table and the device id.
                        If fintTipoEquip <> fintTipoEquipTemp Then

                            fdbHistTemp.Execute("UPDATE [" & fstrGraficoTemp & "] SET Tipo_Equip = " & fintTipoEquip & " WHERE Tipo_Equip = " & fintTipoEquipTemp & "; ")

                            ' DEsmonta o arquivo em directory e arquivo saem separados
                            Dim str() As String = fstrFileName.Split("\"c)
                            ' Splits the chosen path at backslashes. The last part is the file
                            ' name, and Mid keeps everything before it. For example,
                            ' "C:\Data\run.his" (15 chars) minus "run.his" (7) gives the first 8
                            ' chars, "C:\Data\", with its trailing separator.
                            Dim indexstr As Int16 = str.GetUpperBound(0)
                            Dim strFileTemp As String = str(indexstr)
                            Dim strPath As String = Mid(fstrFileName, 1, Len(fstrFileName) - Len(strFileTemp))

                            ' Source and destination are the same open database, with the file's
                            ' folder and name also passed. The old table is removed only after
                            ' this call returns without raising.
                            ModSub_CopiaTabela(fstrGraficoTemp, fdbHistTemp, fdbHistTemp, strPath, strFileTemp, fstrTipoEquip & "_Grafico")
                            ModSub_DeletaTabela(fdbHistTemp, fstrGraficoTemp)
                            fstrGraficoTemp = fstrTipoEquip & "_Grafico"
                            fintTipoEquipTemp = fintTipoEquip
                        End If

                        fstrSQL = "SELECT DISTINCT Sequencia FROM [" & fstrTipoEquip & "_Grafico] ;"

                End Select

                ' Counted the same way as on load: DISTINCT sequences, with MoveLast so that
                ' RecordCount covers every row.
                fstrTipoView = fdbHistTemp.OpenRecordset(fstrSQL)

                If Not fstrTipoView.EOF Then
                    fstrTipoView.MoveLast()
                    fintSize = fstrTipoView.RecordCount
                End If

                fstrTipoView.Close()

                ' As in the load path, the grid is emptied only once the file has passed every
                ' check, except a WMP511 type mismatch, which empties it with the name box.
                Me.dgridHistorico.Rows.Clear()

                ' Same per-sequence listing as on load. Here, though, the WMP511, I200 and WMB101
                ' cases also use [N_Grafico] instead of fixed table names.
                For fintIndexDB = 1 To fintSize

                    Select Case fintTipoEquip

                        Case Device.WUI211, Device.WUI212, Device.WUI212M
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WUC711, Device.WUC712
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WMP511
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.I200
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WMB101
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WUC401, Device.WUC402, Device.WUC403, Device.WUC404
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WBT306, DEVICE_MULTIPASS
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WUI101, Device.WUI101Ex
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WUC211, Device.WUC212
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WUI301
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WCC201
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.WTC211
                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                        Case Device.Wmt305, Device.Wmt305i, Device.WMT315, Device.WMT302N, Device.WMT302NA, Device.WMT692

                            fstrSQL = "SELECT * FROM [" & fstrTipoEquip & "_Grafico] WHERE Sequencia = " & fintIndexDB & "  ORDER BY Sequencia, Index ASC ;"

                    End Select

                    fDadosComm = fdbHistTemp.OpenRecordset(fstrSQL)

                    If Not fDadosComm.EOF Then
                        fDadosComm.MoveFirst()
                        Dim fstrTime As String = fDadosComm.Fields("Date_Time").Value
                        fDadosComm.MoveLast()
                        Dim fintCount As Integer = fDadosComm.RecordCount
                        Dim fstrTimeEnd As String = fDadosComm.Fields("Date_Time").Value

                        Dim fstrValues = New String() {fDadosComm.Fields("Sequencia").Value, fstrTime, fstrTimeEnd, fintCount.ToString}
                        dgridHistorico.Rows.Add(fstrValues)
                    End If
                    fDadosComm.Close()
                Next


                ' The file is closed before the global state is written, so only a fully listed
                ' file ends up recorded.
                fdbHistTemp.Close()
                ' The global trend state is written only after a complete listing, so every early
                ' exit above leaves the previously chosen file in place. Both sequence values go
                ' back to 0. sintIdTabela takes the type read from the file, or the current
                ' device's type once the file has been converted.
                With gstructDadosTrend
                    .strPathFileHistoricoTrend = fstrFileName
                    .sintSizeSequencia = 0
                    .sintHistoricoSequencia = 0
                    .sstrNameTabela = fstrGraficoTemp
                    .sintIdTabela = fintTipoEquipTemp
                End With

                ' Sub_ShowSequence reopens whatever this box holds, so the box and
                ' strPathFileHistoricoTrend are kept equal here.
                Me.txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend
                Application.UseWaitCursor = False
            End If
        Catch ex As Exception
            ' Any failure in this handler, including a missing [N_Grafico] table or a failing
            ' column addition, shows the same message 269 used when no graph table is found.
            Sub_CloseDatabase(fdbHistTemp)
            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
            Application.UseWaitCursor = False
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' For each device family: if its chart form is open, the chart's title becomes the path and
    ''' the current grid row's sequence is shown. If the chart is closed or the grid is empty,
    ''' sintHistoricoSequencia is reset to 1. This form is closed only by Sub_ShowSequence; ids with
    ''' no case here, such as I200 and WUI101Ex, do nothing.
    ''' </summary>
    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        Dim fintTipoEquip As Integer = 0
        Dim fstrTipoEquip As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(fintTipoEquip, fstrTipoEquip)

        Select Case fintTipoEquip


            Case Device.WUI211, Device.WUI212, Device.WUI212M
                If MGE_CheckIsFormOpened("frmWUI211_Chart") = True Then
                    frmWUI211_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        ' Cell 0 holds the sequence number added as a string during listing.
                        ' Option Strict Off converts it implicitly to Integer. This depends on a
                        ' current row existing whenever the grid has rows.
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.WUC711

                If MGE_CheckIsFormOpened("frmWUC711_Chart") = True Then
                    frmWUC711_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub


            Case Device.WMP511

                If MGE_CheckIsFormOpened("frmVBChartWMP511") = True Then
                    frmVBChartWMP511.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.WMB101

                If MGE_CheckIsFormOpened("frmWMB101_Chart") = True Then
                    frmWMB101_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        ' Writing the path here duplicates what Sub_ShowSequence also does, so
                        ' both the branches that write it and those that skip it end with the same
                        ' stored path.
                        gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.WUC401, Device.WUC402, Device.WUC403, Device.WUC404
                If MGE_CheckIsFormOpened("frmWUC401_Chart") = True Then
                    frmWUC401_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.WBT306, DEVICE_MULTIPASS

                If MGE_CheckIsFormOpened("frmWBT306_Chart") = True Then
                    frmWBT306_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        ' Storing the sequence before the call matches what Sub_ShowSequence
                        ' stores again right after opening the file.
                        gstructDadosTrend.sintHistoricoSequencia = fintCurrentSeq
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.WUI101
                If MGE_CheckIsFormOpened("frmWUI101_Chart") = True Then
                    frmWUI101_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.WUC211, Device.WUC212

                If MGE_CheckIsFormOpened("frmWUC211_Chart") = True Then
                    frmWUC211_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.WUC712

                If MGE_CheckIsFormOpened("frmWUC712_Chart") = True Then
                    frmWUC712_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub


            Case Device.WUI301

                If MGE_CheckIsFormOpened("frmWUI301_Chart") = True Then
                    frmWUI301_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.WCC201

                If MGE_CheckIsFormOpened("frmWCC201_Chart") = True Then
                    frmWCC201_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.WTC211

                If MGE_CheckIsFormOpened("frmWTC211_Chart") = True Then
                    frmWTC211_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

            Case Device.Wmt305, Device.Wmt305i, Device.WMT315, Device.WMT302N, Device.WMT302NA, Device.WMT692

                If MGE_CheckIsFormOpened("frmWMT305_Chart") = True Then
                    frmWMT305_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        gstructDadosTrend.sintHistoricoSequencia = fintCurrentSeq
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If
                Exit Sub

        End Select


    End Sub

    Private Sub dgridHistorico_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgridHistorico.CellContentClick
    End Sub

    Private Sub dgridHistorico_RowValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgridHistorico.RowValidated
    End Sub

    ''' <summary>
    ''' Same per-device logic as OK, but no branch exits early, so every path reaches Me.Close.
    ''' WCC201, WTC211, the WMT family, I200 and WUI101Ex have no case here, so for them Cancel only
    ''' closes the form.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Dim fintTipoEquip As Integer = 0
        Dim fstrTipoEquip As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(fintTipoEquip, fstrTipoEquip)

        Select Case fintTipoEquip

            Case Device.WUI211, Device.WUI212, Device.WUI212M

                If MGE_CheckIsFormOpened("frmWUI211_Chart") = True Then
                    frmWUI211_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case Device.WUC711
                If MGE_CheckIsFormOpened("frmWUC711_Chart") = True Then
                    frmWUC711_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case Device.WMP511

                If MGE_CheckIsFormOpened("frmVBChartWMP511") = True Then
                    frmVBChartWMP511.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case Device.WMB101
                If MGE_CheckIsFormOpened("frmWMB101_Chart") = True Then
                    frmWMB101_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case Device.WUC401, Device.WUC402, Device.WUC403, Device.WUC404
                If MGE_CheckIsFormOpened("frmWUC401_Chart") = True Then
                    frmWUC401_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case Device.WBT306, DEVICE_MULTIPASS
                If MGE_CheckIsFormOpened("frmWBT306_Chart") = True Then
                    frmWBT306_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case Device.WUI101
                If MGE_CheckIsFormOpened("frmWUI101_Chart") = True Then
                    frmWUI101_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case Device.WUC211, Device.WUC212
                If MGE_CheckIsFormOpened("frmWUC211_Chart") = True Then
                    frmWUC211_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case Device.WUC712
                If MGE_CheckIsFormOpened("frmWUC712_Chart") = True Then
                    frmWUC712_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case Device.WUI301

                If MGE_CheckIsFormOpened("frmWUI301_Chart") = True Then
                    frmWUI301_Chart.Text = Me.txtFilePath.Text
                    If Me.dgridHistorico.Rows.Count > 0 Then
                        Dim fintCurrentSeq As Integer = dgridHistorico.CurrentRow.Cells(0).Value
                        Sub_ShowSequence(fintCurrentSeq)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If


        End Select
        ' Runs after any Sub_ShowSequence call above, which may already have closed this form when
        ' sintSizeSequencia was nonzero.
        Me.Close()

    End Sub

    ''' <summary>
    ''' With grid rows, opens the file in the text box, stores the path and sequence in
    ''' gstructDadosTrend, sets the chart's start button on and stop off, and runs its history
    ''' routine. With no rows, it returns the chart to its live state: both buttons on, history
    ''' caption restored, title cleared. Either way, a nonzero sintSizeSequencia finally closes the
    ''' progress bar and this form.
    ''' </summary>
    Private Sub Sub_ShowSequence(ByVal pintSequence As Integer)
        Dim fstrSQL As String = ""
        Dim fDadosComm As DAO.Recordset
        Dim fintDataIni As Integer = 0
        Dim fintDataEnd As Integer = 0
        ' Short narrows the Integer argument implicitly, so a sequence above 32767 raises an
        ' overflow when assigned.
        Dim fintSeqIndex As Short = 0

        Dim fintTipoEquip As Integer = 0
        Dim fstrTipoEquip As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(fintTipoEquip, fstrTipoEquip)

        If dgridHistorico.Rows.Count > 0 Then

            ' Open Database.
            fdbHistTemp = DAODBEngine_definst.OpenDatabase(Me.txtFilePath.Text)
            ' The path is stored before any chart routine runs, so gstructDadosTrend names the
            ' file whose sequence is being shown.
            gstructDadosTrend.strPathFileHistoricoTrend = Me.txtFilePath.Text

            fintSeqIndex = pintSequence
            gstructDadosTrend.sintHistoricoSequencia = fintSeqIndex

            Select Case fintTipoEquip

                Case Device.WUI211, Device.WUI212, Device.WUI212M
                    frmWUI211_Chart.cmdIniciar.Enabled = True
                    frmWUI211_Chart.cmdParar.Enabled = False
                    frmWUI211_Chart.SubHistoricoWUI211Chart()


                Case Device.WUC711
                    frmWUC711_Chart.cmdIniciar.Enabled = True
                    frmWUC711_Chart.cmdParar.Enabled = False
                    frmWUC711_Chart.SubHistoricoWUC711Chart()

                ' WMP511 is handled inline. The first and last Index of the sequence set the
                ' scroll range. For example, Index values 100 to 350 give Minimum 100, Maximum
                ' 350, Value 100 and sintSizeSequencia 350, the last Index rather than a count.
                Case Device.WMP511

                    fstrSQL = "SELECT * FROM WMP511_Grafico WHERE Sequencia = " & fintSeqIndex & " ORDER BY Sequencia, Index ASC ;"
                    fDadosComm = fdbHistTemp.OpenRecordset(fstrSQL)

                    If Not fDadosComm.EOF Then
                        fDadosComm.MoveFirst()
                        fintDataIni = fDadosComm.Fields("Index").Value
                        fDadosComm.MoveLast()
                        fintDataEnd = fDadosComm.Fields("Index").Value

                        With frmVBChartWMP511.VbChartWin1.Chart
                            .RemoveAllSeries()
                            .RecalcLayout()
                        End With

                        gstructDadosTrend.sintSizeSequencia = fintDataEnd

                        frmVBChartWMP511.HScrollBar1.Minimum = fintDataIni
                        frmVBChartWMP511.HScrollBar1.Maximum = fintDataEnd
                        frmVBChartWMP511.HScrollBar1.Value = fintDataIni

                        fDadosComm.MoveFirst()
                    End If
                    ' For an empty sequence, the chart and the scroll range are left as they were,
                    ' sintSizeSequencia is not changed, and the scroll bar is still enabled below.
                    fDadosComm.Close()

                    frmVBChartWMP511.cmdStart.Enabled = True
                    frmVBChartWMP511.cmdStop.Enabled = False

                    frmVBChartWMP511.Sub_UpdateScrollBarGrafico(1)
                    frmVBChartWMP511.HScrollBar1.Enabled = True

                    frmVBChartWMP511.Text = Me.txtFilePath.Text

                Case Device.WMB101

                    frmWMB101_Chart.cmdIniciar.Enabled = True
                    frmWMB101_Chart.cmdParar.Enabled = False
                    frmWMB101_Chart.SubHistoricoWMB101Chart()

                Case Device.WUC401, Device.WUC402, Device.WUC403, Device.WUC404
                    frmWUC401_Chart.cmdIniciar.Enabled = True
                    frmWUC401_Chart.cmdParar.Enabled = False
                    frmWUC401_Chart.SubUpdateWUC401Chart()

                Case Device.WBT306, DEVICE_MULTIPASS

                    frmWBT306_Chart.cmdIniciar.Enabled = True
                    frmWBT306_Chart.cmdParar.Enabled = False
                    frmWBT306_Chart.SubUpdateWBT306Chart(fintSeqIndex)

                Case Device.WUI101
                    frmWUI101_Chart.cmdIniciar.Enabled = True
                    frmWUI101_Chart.cmdParar.Enabled = False
                    frmWUI101_Chart.SubHistoricoWUI101Chart()

                Case Device.WUC211, Device.WUC212
                    frmWUC211_Chart.cmdIniciar.Enabled = True
                    frmWUC211_Chart.cmdParar.Enabled = False
                    frmWUC211_Chart.SubHistoricoWUC211Chart()


                Case Device.WUC712
                    frmWUC712_Chart.cmdIniciar.Enabled = True
                    frmWUC712_Chart.cmdParar.Enabled = False
                    frmWUC712_Chart.SubHistoricoWUC712Chart()


                Case Device.WCC201
                    frmWCC201_Chart.cmdIniciar.Enabled = True
                    frmWCC201_Chart.cmdParar.Enabled = False
                    frmWCC201_Chart.SubHistoricoWCC201Chart()

                Case Device.WTC211
                    frmWTC211_Chart.cmdIniciar.Enabled = True
                    frmWTC211_Chart.cmdParar.Enabled = False
                    frmWTC211_Chart.SubHistoricoWTC211Chart()

                Case Device.Wmt305, Device.Wmt305i, Device.WMT315, Device.WMT302N, Device.WMT302NA, Device.WMT692

                    frmWMT305_Chart.cmdIniciar.Enabled = True
                    frmWMT305_Chart.cmdParar.Enabled = False
                    frmWMT305_Chart.SubUpdateWMT305Chart(fintSeqIndex)

            End Select

            ' Closed here in every grid-rows case, including the chart routines that run while it
            ' is open.
            fdbHistTemp.Close()

        Else

            ' With no rows, the class field is never opened. Each chart gets the caption from
            ' string index 128, the same base this form uses for its own title.
            Select Case fintTipoEquip

                Case Device.WUI211, Device.WUI212, Device.WUI212M
                    frmWUI211_Chart.cmdIniciar.Enabled = True
                    frmWUI211_Chart.cmdParar.Enabled = True
                    frmWUI211_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUI211_Chart.Text = ""

                Case Device.WUC711
                    frmWUC711_Chart.cmdIniciar.Enabled = True
                    frmWUC711_Chart.cmdParar.Enabled = True
                    frmWUC711_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUC711_Chart.Text = ""

                Case Device.WMP511
                    frmVBChartWMP511.cmdStart.Enabled = True
                    frmVBChartWMP511.cmdStop.Enabled = True
                    frmVBChartWMP511.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmVBChartWMP511.HScrollBar1.Enabled = False
                    frmVBChartWMP511.Text = ""

                Case Device.WMB101
                    frmWMB101_Chart.cmdIniciar.Enabled = True
                    frmWMB101_Chart.cmdParar.Enabled = True
                    frmWMB101_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWMB101_Chart.Text = ""

                Case Device.WUC401, Device.WUC402, Device.WUC403, Device.WUC404
                    frmWUC401_Chart.cmdIniciar.Enabled = True
                    frmWUC401_Chart.cmdParar.Enabled = True
                    frmWUC401_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUC401_Chart.Text = ""

                Case Device.WBT306, DEVICE_MULTIPASS
                    frmWBT306_Chart.cmdIniciar.Enabled = True
                    frmWBT306_Chart.cmdParar.Enabled = True
                    frmWBT306_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWBT306_Chart.Text = ""

                Case Device.WUI101
                    frmWUI101_Chart.cmdIniciar.Enabled = True
                    frmWUI101_Chart.cmdParar.Enabled = True
                    frmWUI101_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUI101_Chart.Text = ""


                Case Device.WUC211, Device.WUC212
                    frmWUC211_Chart.cmdIniciar.Enabled = True
                    frmWUC211_Chart.cmdParar.Enabled = True
                    frmWUC211_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUC211_Chart.Text = ""


                Case Device.WUC712
                    frmWUC712_Chart.cmdIniciar.Enabled = True
                    frmWUC712_Chart.cmdParar.Enabled = True
                    frmWUC712_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUC712_Chart.Text = ""

                Case Device.WUI301
                    frmWUI301_Chart.cmdIniciar.Enabled = True
                    frmWUI301_Chart.cmdParar.Enabled = True
                    frmWUI301_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWUI301_Chart.Text = ""

                Case Device.WCC201
                    frmWCC201_Chart.cmdIniciar.Enabled = True
                    frmWCC201_Chart.cmdParar.Enabled = True
                    frmWCC201_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWCC201_Chart.Text = ""

                Case Device.WTC211
                    frmWTC211_Chart.cmdIniciar.Enabled = True
                    frmWTC211_Chart.cmdParar.Enabled = True
                    frmWTC211_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWTC211_Chart.Text = ""

                Case Device.Wmt305, Device.Wmt305i, Device.WMT315, Device.WMT302N, Device.WMT302NA, Device.WMT692
                    frmWMT305_Chart.cmdIniciar.Enabled = True
                    frmWMT305_Chart.cmdParar.Enabled = True
                    frmWMT305_Chart.cmdHistorico.Text = GetStrings(128 + gintLanguage)
                    frmWMT305_Chart.Text = ""

            End Select
        End If


        ' Closing depends on sintSizeSequencia, which only the WMP511 case above sets in this
        ' file. cmdOpen_Click and cmdNovo_Click reset it to 0, so after a new choice the form
        ' stays open until something sets a nonzero size.
        If gstructDadosTrend.sintSizeSequencia <> 0 Then


            ' The size is copied into gstrucChart.TPontosHis before frmPrgBar and this form are
            ' closed.
            gstrucChart.TPontosHis = gstructDadosTrend.sintSizeSequencia
            frmPrgBar.Close()
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Creates an empty history file for the current device. An existing file of that name is
    ''' deleted, a new database is created, and the device's graph table is copied from gdbTrab. The
    ''' path is then recorded and the counters and grid are reset.
    ''' </summary>
    Private Sub cmdNovo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNovo.Click
        Dim fbOk As Short
        Dim fCampoAdicionado As Boolean = False
        Dim saveFileDialog1 As New SaveFileDialog
        Dim strFileNameTmp As String = String.Empty
        Dim fintTipoEquip As Integer = 0
        Dim fstrTipoEquip As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(fintTipoEquip, fstrTipoEquip)

        Try
            saveFileDialog1.InitialDirectory = gstrAppPath & "Working"
            saveFileDialog1.Filter = "Files (*.his)|*.his"

            saveFileDialog1.Title = GetStrings(138 + gintLanguage)

            If (saveFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then


                strFileNameTmp = saveFileDialog1.FileName

                Dim fiFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strFileNameTmp)
                ' SaveFileDialog asks before overwriting by default, so Kill runs only on a file
                ' the user agreed to replace. The create call then starts from no file.
                If (fiFile.Exists) Then Kill(fiFile.FullName)

                ' The folder is passed with a trailing backslash and the name separately, together
                ' with the ".His" extension argument.
                Call Mod_DataBase.ModSub_CriaBancoDeDados(fiFile.DirectoryName & "\", fiFile.Name, True, fCampoAdicionado, ".His")

                Dim fDbaFile As DAO.Database = DAODBEngine_definst.OpenDatabase(strFileNameTmp)


                ' Copies [N_Grafico] from the working database gdbTrab into the new file under the
                ' same name. The new file then has the table name that the listing queries expect.
                Call ModSub_CopiaTabela(fstrTipoEquip & "_Grafico", gdbTrab, fDbaFile, fiFile.DirectoryName & "\", fiFile.Name, fstrTipoEquip & "_Grafico")

                fDbaFile.Close()
                ' This first write sets only the path and zeroes both sequence values.
                ' sstrNameTabela and sintIdTabela keep their old values unless the second With
                ' block below runs.
                With gstructDadosTrend

                    .strPathFileHistoricoTrend = strFileNameTmp
                    .sintSizeSequencia = 0
                    .sintHistoricoSequencia = 0
                End With
                Me.txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend

                Me.dgridHistorico.Rows.Clear()

                ' Every listed case and Case Else ends in Exit Sub, so only the WMT family falls
                ' through to the second gstructDadosTrend write. The two chart cases with code
                ' clear their series and text boxes.
                Select Case fintTipoEquip

                    Case Device.WUI211, Device.WUC711, Device.WUI212, Device.WUI212M
                        If MGE_CheckIsFormOpened("frmVBChart") = True Then

                            With frmVBChart.VbChartWin1.Chart
                                .RemoveAllSeries()
                                .RecalcLayout()
                            End With
                            ' Starts at 1, so element 0 of the text box array is not cleared.
                            ' Length minus 1 is the last index.
                            For fbOk = 1 To frmVBChart.fArrayOfTextBox.Length - 1
                                frmVBChart.fArrayOfTextBox(fbOk).Text = String.Empty
                            Next
                        End If
                        Exit Sub

                    Case Device.WMP511
                        If MGE_CheckIsFormOpened("frmVBChartWMP511") = True Then

                            With frmVBChartWMP511.VbChartWin1.Chart
                                .RemoveAllSeries()
                                .RecalcLayout()
                            End With
                            For fbOk = 1 To frmVBChartWMP511.fArrayOfTextBoxWMP511.Length - 1
                                frmVBChartWMP511.fArrayOfTextBoxWMP511(fbOk).Text = String.Empty
                            Next
                        End If
                        Exit Sub

                    Case Device.I200
                        If MGE_CheckIsFormOpened("frmI200_Chart") = True Then


                        End If
                        Exit Sub

                    Case Device.WMB101
                        If MGE_CheckIsFormOpened("frmWMB101_Chart") = True Then


                        End If
                        Exit Sub

                    Case Device.WUC401, Device.WUC402, Device.WUC403, Device.WUC404
                        If MGE_CheckIsFormOpened("frmWUC401_Chart") = True Then

                        End If
                        Exit Sub

                    Case Device.WBT306, DEVICE_MULTIPASS
                        If MGE_CheckIsFormOpened("frmWBT306_Chart") = True Then


                        End If
                        Exit Sub

                    Case Device.WUI101, Device.WUI101Ex
                        If MGE_CheckIsFormOpened("frmWUI101_Chart") = True Then


                        End If
                        Exit Sub


                    Case Device.WUC211, Device.WUC212
                        If MGE_CheckIsFormOpened("frmWUC211_Chart") = True Then


                        End If
                        Exit Sub

                    Case Device.WUI301
                        If MGE_CheckIsFormOpened("frmWUI301_Chart") = True Then


                        End If
                        Exit Sub

                    ' The WMT family has no chart reset and falls through, so it is the only
                    ' family whose table name and id are set for the new file.
                    Case Device.Wmt305, Device.Wmt305i, Device.WMT315, Device.WMT302N, Device.WMT302NA, Device.WMT692

                    Case Else

                        Exit Sub

                End Select

                ' The table name follows the same N_Grafico pattern that was just copied, and the
                ' id is the current device's.
                With gstructDadosTrend
                    .strPathFileHistoricoTrend = strFileNameTmp
                    .sintSizeSequencia = 0
                    .sintHistoricoSequencia = 0
                    .sstrNameTabela = fstrTipoEquip & "_Grafico"
                    .sintIdTabela = fintTipoEquip

                End With
            End If

        Catch ex As Exception
            ' The message comes from string index 139. The file may already have been deleted or
            ' partly created when this runs.
            MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Closes a DAO database if one is given and ignores any error from Close. This lets the error
    ''' handlers call it whether or not the open succeeded.
    ''' </summary>
    Private Sub Sub_CloseDatabase(ByVal pdb As DAO.Database)
        If pdb Is Nothing Then Exit Sub
        Try
            pdb.Close()
        Catch
        End Try
    End Sub
End Class
