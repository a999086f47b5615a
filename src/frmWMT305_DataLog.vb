' Shows and edits a measurement log kept in a DAO database file with a .Log extension, whose table
' is named after the current equipment followed by "_Log". Loading fills the grid through
' Sub_ShowDataGridLog and the compensation controls through Sub_ShowTempCoefTemp; single cell
' edits are written back one field at a time, while the update button rewrites every row and then
' reloads. New points are appended from the live Modbus values held in the work database, and
' selected rows can be copied as numbered linearisation points into configuration entries for
' curve RF1 or RF2. The compensation routines fill the *_COMP columns from TAMO, a coefficient and
' a reference temperature. Option Compare Text makes every "=" string comparison in the class
' case-insensitive.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports MathNet.Numerics
Imports MathNet.Numerics.Interpolation
Imports System.Threading
Imports System.Math
Imports VBChartXLib

Public Class frmWMT305_DataLog

    ''' <summary>
    ''' Both login handlers compare this field with a fixed code after frmWMT305_LogSenha.ShowDialog
    ''' returns. Nothing in this class assigns it, so it must be set from outside the class, which
    ''' is why it is Public.
    ''' </summary>
    Public fstrSenhaTempComp As String = ""
    ' Mono raises CellValueChanged for the cells of a row being added (the .NET grid does not).
    Private mblnAddingRow As Boolean
    ''' <summary>
    ''' The four transfer routines read this field after frmWMT305_PopUp_RF.ShowDialog returns. A
    ''' value of 1 selects the RF1 entry names and intNumCMD 50, and 2 selects the RF2 names and 25.
    ''' Any other value leaves the name bases empty.
    ''' </summary>
    Public fbytSelectRF As Byte = 0

    ''' <summary>
    ''' The grid and the compensation controls are filled before the enabling logic runs, so the
    ''' check box state read at the end is the one taken from the file's HabTempComp column. If
    ''' Sub_ShowTempCoefTemp changes chkHabCompTemp.Checked, its CheckedChanged handler runs during
    ''' loading and writes that flag back to every log row.
    ''' </summary>
    Private Sub frmWMT305_DataLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intID As Integer = 0, strNomeEqui As String = ""
        Call Sub_ShowDataGridLog()
        Call Sub_ShowTempCoefTemp()
        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEqui)
        Me.Text = "[" & strNomeEqui & "_Log]"

        ' For IDs 38, 39, 41 and 42 the group is always made visible, and it is enabled only when
        ' FblnTempCompIsAuto returns False. IDs 36 and 37 only enable it and leave Visible as the
        ' designer set it. Any other ID changes nothing here.
        If intID = 38 Or intID = 39 Or intID = 41 Or intID = 42 Then
            If FblnTempCompIsAuto() Then
                gbCompTemp.Visible = True
                gbCompTemp.Enabled = False
            Else
                gbCompTemp.Visible = True
                gbCompTemp.Enabled = True
            End If
        ElseIf intID = 36 Or intID = 37 Then
            gbCompTemp.Enabled = True
        End If

        ' These three controls follow the check box the same way chkHabCompTemp_CheckedChanged
        ' sets them. Setting them here covers the case where loading left the box unchanged, so
        ' that event never fired.
        If chkHabCompTemp.Checked Then
            cmdCompATEN.Enabled = True
            cmdCompFase.Enabled = True
            nUDCoefComp.Enabled = True
        Else
            cmdCompATEN.Enabled = False
            cmdCompFase.Enabled = False
            nUDCoefComp.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' The form makes frmMain its MDI parent and shows it before the translated captions are
    ''' applied. As a result, creating this form also brings up the main window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
        sub_UpdateLanguage_frmWMT305_DataLog()
    End Sub
    ''' <summary>
    ''' Each caption is GetStrings(base + gintLanguage), so a language is an offset added to the
    ''' same base index. Any exception is swallowed, which leaves the remaining captions as the
    ''' designer set them.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWMT305_DataLog()
        Try
            lblFile.Text = GetStrings(469 + gintLanguage)
            gbLogArquivo.Text = GetStrings(470 + gintLanguage)
            cmdNovo.Text = GetStrings(471 + gintLanguage)
            cmdExistente.Text = GetStrings(472 + gintLanguage)
            gbLogRegistro.Text = GetStrings(473 + gintLanguage)
            cmbLog.Text = GetStrings(474 + gintLanguage)
            cmdLogAtualizar.Text = GetStrings(475 + gintLanguage)
            cmdExportar.Text = GetStrings(477 + gintLanguage)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dgLog from the equipment's _Log table in ascending Index order, and does nothing
    ''' when gstrFilePathLOG is empty. A null field is shown as an empty string, and a null
    ''' Selecionado is shown as checked. Any failure, such as a file from another equipment that
    ''' lacks the table or one of the named fields, ends in a single critical message. In that case
    ''' the grid keeps the rows added before the error.
    ''' </summary>
    Private Sub Sub_ShowDataGridLog()
        Try
            If gstrFilePathLOG.Length > 0 Then
                dgLog.Rows.Clear()

                Dim intID As Integer = 0
                Dim strNomeEqui As String = ""
                Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEqui)


                Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
                Dim blnSelect As Boolean = True
                Dim strTAG As String = "", strEvento As String = ""
                Dim strDEFA As String = "", strDEFA_COMP As String = ""
                Dim strATEN As String = "", strATEN_COMP As String = ""
                Dim strPotenciaSinal As String = "", strFrequencia As String = ""
                Dim strBrix As String = "", strBrix_ON As String = ""
                Dim strPol As String = "", strPureza As String = ""
                Dim strNivel As String = ""


                Dim strTempAmostra As String = "", strCOMP_TEMP As String = ""


                ' The table name comes from the equipment name returned by Sub_GetIDandNomeEqui.
                ' The brackets allow names that contain spaces or other special characters.
                Dim strQuery As String = "SELECT * FROM [" & strNomeEqui & "_Log] " & _
                                         "ORDER BY [Index] ASC  ; "
                Dim rsCmd As DAO.Recordset = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rsCmd.EOF Then
                    While Not rsCmd.EOF
                        ' Every field below follows the same pattern: DBNull becomes an empty
                        ' string, or True for Selecionado, so CStr and CBool are never given a
                        ' null.
                        If Not IsDBNull(rsCmd.Fields("Selecionado").Value) Then
                            blnSelect = CBool(rsCmd.Fields("Selecionado").Value)
                        Else
                            blnSelect = True
                        End If
                        If Not IsDBNull(rsCmd.Fields("TAG").Value) Then
                            strTAG = CStr(rsCmd.Fields("TAG").Value)
                        Else
                            strTAG = ""
                        End If
                        If Not IsDBNull(rsCmd.Fields("Evento").Value) Then
                            strEvento = CStr(rsCmd.Fields("Evento").Value)
                        Else
                            strEvento = ""
                        End If
                        If Not IsDBNull(rsCmd.Fields("DEFA").Value) Then
                            strDEFA = CStr(rsCmd.Fields("DEFA").Value)
                        Else
                            strDEFA = ""
                        End If

                        If Not IsDBNull(rsCmd.Fields("DEFA_COMP").Value) Then
                            strDEFA_COMP = CStr(rsCmd.Fields("DEFA_COMP").Value)
                        Else
                            strDEFA_COMP = ""
                        End If

                        If Not IsDBNull(rsCmd.Fields("ATEN").Value) Then
                            strATEN = CStr(rsCmd.Fields("ATEN").Value)
                        Else
                            strATEN = ""
                        End If

                        If Not IsDBNull(rsCmd.Fields("ATEN_COMP").Value) Then
                            strATEN_COMP = CStr(rsCmd.Fields("ATEN_COMP").Value)
                        Else
                            strATEN_COMP = ""
                        End If

                        If Not IsDBNull(rsCmd.Fields("POTE").Value) Then
                            strPotenciaSinal = CStr(rsCmd.Fields("POTE").Value)
                        Else
                            strPotenciaSinal = ""
                        End If
                        If Not IsDBNull(rsCmd.Fields("FREQ").Value) Then
                            strFrequencia = CStr(rsCmd.Fields("FREQ").Value)
                        Else
                            strFrequencia = ""
                        End If

                        If Not IsDBNull(rsCmd.Fields("TAMO").Value) Then
                            strTempAmostra = CStr(rsCmd.Fields("TAMO").Value)
                        Else
                            strTempAmostra = ""
                        End If

                        If Not IsDBNull(rsCmd.Fields("TAMO_COMP").Value) Then
                            strCOMP_TEMP = CStr(rsCmd.Fields("TAMO_COMP").Value)
                        Else
                            strCOMP_TEMP = ""
                        End If

                        If Not IsDBNull(rsCmd.Fields("BRIX").Value) Then
                            strBrix = CStr(rsCmd.Fields("BRIX").Value)
                        Else
                            strBrix = ""
                        End If
                        If Not IsDBNull(rsCmd.Fields("BRIX_ON").Value) Then
                            strBrix_ON = CStr(rsCmd.Fields("BRIX_ON").Value)
                        Else
                            strBrix_ON = ""
                        End If
                        If Not IsDBNull(rsCmd.Fields("Pol").Value) Then
                            strPol = CStr(rsCmd.Fields("Pol").Value)
                        Else
                            strPol = ""
                        End If
                        If Not IsDBNull(rsCmd.Fields("Pureza").Value) Then
                            strPureza = CStr(rsCmd.Fields("Pureza").Value)
                        Else
                            strPureza = ""
                        End If
                        If Not IsDBNull(rsCmd.Fields("Nivel").Value) Then
                            strNivel = CStr(rsCmd.Fields("Nivel").Value)
                        Else
                            strNivel = ""
                        End If

                        ' The position in this array fixes the grid column numbers that
                        ' dgLog_CellValueChanged and SubLogAtualizarValorIndex use: 0 Selecionado,
                        ' 1 Index, 2 Date_Time, 3 TAG, 4 Evento, 5 DEFA, 6 DEFA_COMP, 7 ATEN, 8
                        ' ATEN_COMP, 9 TAMO, 10 TAMO_COMP, 11 POTE, 12 FREQ, 13 BRIX, 14 BRIX_ON,
                        ' 15 Pol, 16 Nivel and 17 Pureza. Changing this order moves every column
                        ' that those routines address by number.
                        Dim row() As String = {CStr(blnSelect), rsCmd.Fields("Index").Value, rsCmd.Fields("Date_Time").Value, _
                                          strTAG, strEvento, strDEFA, strDEFA_COMP, _
                                          strATEN, strATEN_COMP, strTempAmostra, strCOMP_TEMP, _
                                          strPotenciaSinal, strFrequencia, strBrix, _
                                          strBrix_ON, strPol, strNivel, strPureza}
                        With dgLog
                            ' The flag is raised only for the duration of Rows.Add, so the
                            ' CellValueChanged handler ignores the cells of the row being added.
                            ' Without it, those cells would be validated and written back to the
                            ' file while the grid is loading.
                            mblnAddingRow = True
                            dgLog.Rows.Add(row)
                            mblnAddingRow = False
                        End With
                        ' MoveNext is the only thing that advances the loop. A row that throws in
                        ' the middle ends the whole load in the Catch block.
                        rsCmd.MoveNext()
                    End While
                End If
                rsCmd.Close()

                txtFilePath.Text = gstrFilePathLOG
            End If
        Catch

            MsgBox("Não foi possível abrir o arquivo. Possíveis causas: Arquivo danificado ou pertencente a um outro tipo de equipamento.", MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Walks every log row and overwrites the coefficient, the enable box and the reference
    ''' temperature on each pass, so the values left showing are those of the row with the highest
    ''' Index. An empty table leaves the controls untouched. A change to chkHabCompTemp.Checked
    ''' raises CheckedChanged, which writes HabTempComp back to every row of the file.
    ''' </summary>
    Private Sub Sub_ShowTempCoefTemp()
        Try
            If gstrFilePathLOG.Length > 0 Then

                Dim intID As Integer = 0
                Dim strNomeEqui As String = ""
                Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEqui)

                Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

                Dim strQuery As String = "SELECT * FROM [" & strNomeEqui & "_Log] " & _
                                         "ORDER BY [Index] ASC  ; "

                Dim rsCmd As DAO.Recordset = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rsCmd.EOF Then
                    While Not rsCmd.EOF
                        If Not IsDBNull(rsCmd.Fields("COEF_TEMP").Value) Then
                            ' A NumericUpDown throws when given a value outside its
                            ' Minimum..Maximum range. An out-of-range COEF_TEMP therefore ends in
                            ' the Catch message rather than being clipped.
                            nUDCoefComp.Value = CDec(rsCmd.Fields("COEF_TEMP").Value)
                        Else
                            nUDCoefComp.Value = 0.0
                        End If
                        If Not IsDBNull(rsCmd.Fields("HabTempComp").Value) Then
                            chkHabCompTemp.Checked = CBool(rsCmd.Fields("HabTempComp").Value)
                        Else
                            chkHabCompTemp.Checked = False
                        End If
                        If Not IsDBNull(rsCmd.Fields("TAMO_COMP").Value) Then
                            txtCompTemp.Text = CStr(rsCmd.Fields("TAMO_COMP").Value)
                        Else
                            ' With no stored reference temperature the text box shows "0", which
                            ' passes the IsNumeric checks of the compensation buttons.
                            txtCompTemp.Text = CStr(0)
                        End If
                        rsCmd.MoveNext()
                    End While
                End If
                rsCmd.Close()

                txtFilePath.Text = gstrFilePathLOG
            End If
        Catch

            MsgBox("Não foi possível abrir o arquivo. Possíveis causas: Arquivo danificado ou pertencente a um outro tipo de equipamento.", MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Reads CTRL_COMP from the _Modbus table of Trab.mdb and sets the group's state and caption
    ''' from bit &amp;H2. The group is disabled and marked automatic when the bit is clear, and
    ''' enabled and marked manual when it is set. A helper result of -1 is treated as "not read":
    ''' the function returns False and the controls are left alone. Example: 6 And 2 = 2 gives
    ''' manual, while 5 And 2 = 0 gives automatic.
    ''' </summary>
    Public Function funblnUpdateTempCompOnline() As Boolean
        Dim blnResult As Boolean = True


        Dim intID As Integer = 0, strNomeEqui As String = ""
        Dim strQuery As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEqui)
        ' This routine looks the mnemonic up in the _Modbus table, whereas FblnTempCompIsAuto
        ' looks up the same mnemonic in the _Config table.
        strQuery = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'CTRL_COMP' ;"


        Dim intResult As Integer
        Dim psngTempCompAux As Single
        psngTempCompAux = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")


        If psngTempCompAux <> -1 Then
            ' CLng rounds the Single to the nearest whole number before masking, so 2.6 becomes 3
            ' and then has bit &H2 set.
            intResult = (CLng(psngTempCompAux) And &H2)
            If intResult = 0 Then
                gbCompTemp.Enabled = False
                gbCompTemp.Text = "Compensação Temperatura MODO AUTOMATICO"
            Else
                gbCompTemp.Enabled = True
                gbCompTemp.Text = "Compensação Temperatura MODO MANUAL"
            End If
        Else
            blnResult = False
        End If

        funblnUpdateTempCompOnline = blnResult
    End Function


    ''' <summary>
    ''' The query runs only when no log file is open. In that case it returns True when bit &amp;H2
    ''' of CTRL_COMP is clear, and False when the bit is set or the helper returns -1. With a log
    ''' path set, no Return is reached, so the caller receives the Boolean default, False.
    ''' </summary>
    Private Function FblnTempCompIsAuto() As Boolean

        Dim psngTempCompAux As Single
        If gstrFilePathLOG.Length = 0 Then

            Dim intResult As Integer
            Dim intID As Integer = 0
            Dim strNomeEqui As String = ""
            Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEqui)


            Dim strQuery As String = "SELECT * FROM [" & strNomeEqui & "_Config] " & _
                                        "WHERE Mnemonico = 'CTRL_COMP' ;"
            psngTempCompAux = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")


            If psngTempCompAux <> -1 Then
                intResult = (CLng(psngTempCompAux) And &H2)
                If intResult = 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else

        End If
    End Function

    ''' <summary>
    ''' Creates an empty .Log database at the chosen path and copies the equipment's _Log table from
    ''' gdbTrab into it, so the new file has the structure the rest of the form reads. The new path
    ''' then becomes the current log in both txtFilePath and gstrFilePathLOG, and the grid is
    ''' cleared rather than reloaded. Any failure, including a failing Kill, shows message 139.
    ''' </summary>
    Private Sub cmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNovo.Click
        Dim strFilePath As String = ""
        Dim lngCol As Short = 0
        Dim i As Integer = 0, j As Integer = 0, k As Integer = 0
        Dim rsCmd As DAO.Recordset, rsCtrl As DAO.Recordset, strQuery As String = ""
        Dim dbLog As DAO.Database

        Dim TSQL As String = ""
        Dim strValorFloat As String = "", strValorInt As String = ""
        Dim sngValor As Single, intValor_dw As Int32, intValor_w As Int16
        Dim strValueAux As String

        Dim blnProgBarAtivated As Boolean = False
        Dim SFD As New SaveFileDialog

        Dim strFileLogPath As String = String.Empty


        Dim intIDEqui As Integer = 0, strNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        Try
            SFD.InitialDirectory = gstrAppPath & "Working"
            SFD.Filter = "Files (*.Log)|*.Log"
            SFD.Title = GetStrings(138 + gintLanguage)
            If SFD.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                strFileLogPath = SFD.FileName
                Dim fi As IO.FileInfo
                fi = My.Computer.FileSystem.GetFileInfo(strFileLogPath)

                ' The save dialog has already asked about overwriting, so an existing file at the
                ' path is deleted before the database is created in its place.
                If (fi.Exists = True) Then
                    Kill(fi.FullName)
                End If


                ' The directory is passed with a trailing backslash and the file name is passed
                ' separately, because the helper receives them as two arguments.
                Call Mod_DataBase.ModSub_CriaBancoDeDados(fi.DirectoryName & "\", fi.Name, True, blnProgBarAtivated, ".Log")

                dbLog = DAODBEngine_definst.OpenDatabase(strFileLogPath)

                Call Mod_DataBase.ModSub_CopiaTabela(strNomeEqui & "_Log", gdbTrab, dbLog, fi.DirectoryName & "\", fi.Name, strNomeEqui & "_Log")
                ' The handle is closed before the path is published to the other routines, which
                ' reopen the file on their own.
                dbLog.Close()

                txtFilePath.Text = strFileLogPath
                gstrFilePathLOG = strFileLogPath

                dgLog.Rows.Clear()
            End If
        Catch

            MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' The guard checks txtFilePath, but SubLogAtualizar itself checks gstrFilePathLOG. The new and
    ''' open routines keep both set to the same path.
    ''' </summary>
    Private Sub cmdLogAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogAtualizar.Click
        If txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            SubLogAtualizar()
        End If


    End Sub
    ''' <summary>
    ''' Writes one edited grid cell back to the record whose Index equals the row's colIndex. The
    ''' column number picks the field: 5 DEFA, 7 ATEN, 11 POTE and 12 FREQ are converted to Double
    ''' as entered, while 13 Brix, 15 Pol and 17 Pureza fall back to 0 when not numeric and are
    ''' rounded to three decimals. Columns 0, 1, 2, 6, 8, 9, 10, 14 and 16 leave every field
    ''' unchanged, although Edit and Update still run. Example: 12.34567 in column 13 is stored as
    ''' Brix 12.346.
    ''' </summary>
    Sub SubLogAtualizarValorIndex(ByVal pintIndexRow As Integer, ByVal pintIndexCol As Integer)

        Dim intID As Integer = 0, strNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEqui)

        Dim strQuery As String = "", i As Integer = 0
        Dim rsCmd As DAO.Recordset
        Dim dbLog As DAO.Database
        Dim intIndex As Integer = 0
        Dim strTAG As String = ""
        Dim strEvento As String = ""
        Dim dblDEFA As Double = 0.0
        Dim dblATEN As Double = 0.0
        Dim dblPOTE As Double = 0.0
        Dim dblFREQ As Double = 0.0
        Dim dblBrix As Double = 0.0
        Dim dblPol As Double = 0.0
        Dim dblPureza As Double = 0.0


        If gstrFilePathLOG.Length > 0 Then
            dbLog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            ' The record is found by the Index value shown in the row, not by the row position.
            ' Grid position and Index can differ once the grid is sorted.
            intIndex = CInt(dgLog.Rows(pintIndexRow).Cells("colIndex").Value)
            strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] WHERE [Index] = " & CStr(intIndex) & "  ; "

            rsCmd = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' A row whose Index no longer exists in the file matches nothing, and the edit is
            ' silently dropped.
            If Not rsCmd.EOF Then
                rsCmd.Edit()

                Select Case pintIndexCol
                    Case 1
                        intIndex = (dgLog.Rows(pintIndexRow).Cells(1).Value)
                    Case 2
                        strTAG = (dgLog.Rows(pintIndexRow).Cells(2).Value)
                    Case 3
                        strEvento = (dgLog.Rows(pintIndexRow).Cells(3).Value)
                        rsCmd.Fields("TAG").Value = strEvento
                    Case 4
                        strEvento = (dgLog.Rows(pintIndexRow).Cells(4).Value)
                        rsCmd.Fields("Evento").Value = strEvento
                    Case 5
                        dblDEFA = (dgLog.Rows(pintIndexRow).Cells(5).Value)
                        rsCmd.Fields("DEFA").Value = dblDEFA
                    Case 7
                        dblATEN = (dgLog.Rows(pintIndexRow).Cells(7).Value)
                        rsCmd.Fields("ATEN").Value = dblATEN
                    Case 11
                        dblPOTE = (dgLog.Rows(pintIndexRow).Cells(11).Value)
                        rsCmd.Fields("POTE").Value = dblPOTE
                    Case 12
                        dblFREQ = (dgLog.Rows(pintIndexRow).Cells(12).Value)
                        rsCmd.Fields("FREQ").Value = dblFREQ
                    Case 13
                        dblBrix = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(13).Value), (dgLog.Rows(pintIndexRow).Cells(13).Value), 0)
                        rsCmd.Fields("Brix").Value = Math.Round(dblBrix, 3)
                    Case 15
                        dblPol = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(15).Value), (dgLog.Rows(pintIndexRow).Cells(15).Value), 0)
                        rsCmd.Fields("Pol").Value = Math.Round(dblPol, 3)
                    Case 17
                        dblPureza = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(17).Value), (dgLog.Rows(pintIndexRow).Cells(17).Value), 0)
                        rsCmd.Fields("Pureza").Value = Math.Round(dblPureza, 3)
                End Select

                ' DAO's Update(dbUpdateRegular, False) commits the pending Edit without forcing it
                ' over changes made by another user.
                rsCmd.Update(1, False)
            End If
            rsCmd.Close()
            dbLog.Close()
        End If

    End Sub

    ''' <summary>
    ''' Writes every grid row back to the record with the same Index, opening one recordset per row,
    ''' and then reloads the grid so the display shows the stored rounded values. Non-numeric cells
    ''' become 0 and every numeric field is rounded to three decimals. Date_Time and the _COMP
    ''' columns are never written here. Example: a DEFA cell holding "abc" is stored as 0, and
    ''' 1.23456 is stored as 1.235.
    ''' </summary>
    Sub SubLogAtualizar()

        Dim intID As Integer = 0, strNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEqui)

        Dim strQuery As String = "", i As Integer = 0
        Dim rsCmd As DAO.Recordset
        Dim dbLog As DAO.Database
        Dim blnSelect As Boolean
        Dim intIndex As Integer
        Dim strDataHora As String
        Dim strTAG As String
        Dim strEvento As String
        Dim dblDEFA As Double
        Dim dblATEN As Double
        Dim dblPOTE As Double
        Dim dblFREQ As Double
        Dim dblTAMO As Double
        Dim dblBrix As Double
        Dim dblBrix_ON As Double
        Dim dblPol As Double
        Dim dblNivel As Double
        Dim dblPureza As Double


        If gstrFilePathLOG.Length > 0 Then
            dbLog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            For i = 0 To dgLog.Rows.Count - 1
                ' The select cell holds the string "True" or "False" from Sub_ShowDataGridLog, or
                ' the check box value after an edit; CBool accepts both.
                blnSelect = CBool(dgLog.Rows(i).Cells("ColSelect").Value)
                intIndex = CInt(dgLog.Rows(i).Cells("colIndex").Value)
                strDataHora = CStr(dgLog.Rows(i).Cells("colDataHora").Value)
                strEvento = CStr(dgLog.Rows(i).Cells("colEvento").Value)
                strTAG = CStr(dgLog.Rows(i).Cells("colTag").Value)
                ' IIf evaluates both branches, but reading a cell value twice has no side effect.
                ' The non-numeric branch supplies 0, so CDbl never receives text.
                dblDEFA = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("ColDEFA").Value), (dgLog.Rows(i).Cells("ColDEFA").Value), 0))
                dblATEN = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("colATEN").Value), (dgLog.Rows(i).Cells("colATEN").Value), 0))
                dblPOTE = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("colPotenciaSinal").Value), (dgLog.Rows(i).Cells("colPotenciaSinal").Value), 0))
                dblFREQ = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("colFrequencia").Value), (dgLog.Rows(i).Cells("colFrequencia").Value), 0))
                dblTAMO = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("ColTempAmostra").Value), (dgLog.Rows(i).Cells("ColTempAmostra").Value), 0))
                dblBrix = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("colBrix").Value), (dgLog.Rows(i).Cells("colBrix").Value), 0))
                dblBrix_ON = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("colBrix_ON").Value), (dgLog.Rows(i).Cells("colBrix_ON").Value), 0))
                dblPol = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("colPol").Value), (dgLog.Rows(i).Cells("colPol").Value), 0))
                dblNivel = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("ColNivel").Value), (dgLog.Rows(i).Cells("ColNivel").Value), 0))
                dblPureza = CDbl(IIf(IsNumeric(dgLog.Rows(i).Cells("colPureza").Value), (dgLog.Rows(i).Cells("colPureza").Value), 0))
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] WHERE [Index] = " & CStr(intIndex) & "  ; "

                ' A recordset that is EOF means the row's Index was deleted from the file, so the
                ' row is skipped.
                rsCmd = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rsCmd.EOF Then
                    rsCmd.Edit()
                    rsCmd.Fields("Selecionado").Value = blnSelect
                    rsCmd.Fields("TAG").Value = strTAG
                    rsCmd.Fields("Evento").Value = strEvento
                    rsCmd.Fields("DEFA").Value = Math.Round(dblDEFA, 3)
                    rsCmd.Fields("ATEN").Value = Math.Round(dblATEN, 3)
                    rsCmd.Fields("POTE").Value = Math.Round(dblPOTE, 3)
                    rsCmd.Fields("FREQ").Value = Math.Round(dblFREQ, 3)
                    rsCmd.Fields("TAMO").Value = Math.Round(dblTAMO, 3)

                    rsCmd.Fields("Brix").Value = Math.Round(dblBrix, 3)
                    rsCmd.Fields("Brix_ON").Value = Math.Round(dblBrix_ON, 3)
                    rsCmd.Fields("Pol").Value = Math.Round(dblPol, 3)
                    rsCmd.Fields("Nivel").Value = Math.Round(dblNivel, 3)
                    rsCmd.Fields("Pureza").Value = Math.Round(dblPureza, 3)
                    rsCmd.Update(1, False)
                End If
                rsCmd.Close()
            Next i

            dbLog.Close()
            ' The reload discards the grid's current sort and refills the rows in Index order from
            ' the file.
            Call Sub_ShowDataGridLog()

        End If

    End Sub

    Private Sub dgLog_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgLog.CellMouseUp

    End Sub

    ''' <summary>
    ''' Columns 0 (Sel) and 1 (Index) are never checked. Columns 9 to 13 are the sample temperature,
    ''' Temp Comp, Potência, Frequência and BRIX; of these only BRIX is editable in the designer.
    ''' </summary>
    Private Sub dgLog_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellValueChanged

        ' Column 0, the selection column, is excluded by the "> 0" test. mblnAddingRow excludes
        ' cells raised while Sub_ShowDataGridLog adds rows.
        If e.RowIndex > -1 And e.ColumnIndex > 0 And Not mblnAddingRow Then

            If e.ColumnIndex = 1 Then
                Exit Sub

            ElseIf (e.ColumnIndex >= 9 And e.ColumnIndex <= 13) Then
                ' The grid is refreshed before its value is read, so the check below sees the
                ' committed cell content.
                dgLog.Refresh()
                ' Only columns 9 to 13 are validated and written back. All other columns are saved
                ' only through the update button.
                If Not (IsNumeric(dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then
                    MsgBox((GetStrings(523 + gintLanguage)), MsgBoxStyle.Critical)
                    ' Writing 0 raises this event again. That nested call finds 0 numeric and in
                    ' range, so the 0 also ends up stored through SubLogAtualizarValorIndex.
                    dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                    dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                    Exit Sub
                Else
                    ' CSng follows the current culture's decimal separator, so "1,5" and "1.5"
                    ' read differently depending on the machine's settings.
                    Dim sngNumber As Single = CSng(dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                    Dim sngMin As Single = 0.0, sngMax As Single = 0.0


                    ' The same fixed range of -30000..30000 applies to every checked column.
                    ' Example: 30000.5 is rejected, while -30000 is accepted.
                    sngMin = -30000
                    sngMax = 30000


                    If sngNumber > sngMax Or sngNumber < sngMin Then
                        ' The message appends the Index of the offending row, not its grid
                        ' position.
                        MsgBox((GetStrings(526 + gintLanguage)) & (dgLog.Rows(e.RowIndex).Cells("colIndex").Value), MsgBoxStyle.Critical)
                        dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = (0)
                        Exit Sub
                    Else

                        ' Mono raises CellValueChanged for every write, equal or not: write back only a changed value.
                        If Not Object.Equals(dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, sngNumber) Then dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sngNumber
                        ' Reached only with a value that is numeric and within range, after any
                        ' type change to Single has settled.
                        SubLogAtualizarValorIndex(e.RowIndex, e.ColumnIndex)


                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the whole _Log table through Jet's SELECT ... INTO, either to Sheet1 of an Excel 8.0
    ''' workbook or to an HTML file. The log file itself is never changed. A missing table shows
    ''' message 269, and any other failure shows the error text for the chosen format.
    ''' </summary>
    Private Sub cmdExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportar.Click


        Dim dbLog As DAO.Database
        Dim strpath As String = "", strfullpath As String = "", strfile As String = ""
        Dim strfilename() As String
        Dim strLogName As String = "", strFilePathExport As String = ""
        Dim intFiles As Integer = 0

        Dim SFD As New SaveFileDialog

        Try
            If gstrFilePathLOG.Length > 0 Then
                SFD.InitialDirectory = gstrAppPath & "Working"
                SFD.Filter = "MS Excel(*.xls)|*.xls|(*.HTML)|*.HTML"
                SFD.Title = GetStrings(527 + gintLanguage)
                If SFD.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    strFilePathExport = SFD.FileName

                    If gstrFilePathLOG.Length > 0 Then
                        dbLog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG.Trim)
                        strfullpath = strFilePathExport
                        ' Dir returns the bare file name only when the file exists, and Split
                        ' takes the last path segment. Example: for "C:\a\b.xls", Split gives
                        ' three parts, upper bound 2, so strLogName is "b.xls". Dir also gives
                        ' "b.xls" when the file is present, which triggers the delete, and ""
                        ' otherwise.
                        strfile = Dir(strfullpath)
                        strfilename = strFilePathExport.Split("\")
                        intFiles = strfilename.GetUpperBound(0)
                        strLogName = strfilename(intFiles)

                        If StrComp(strfile, strLogName, vbTextCompare) = 0 Then
                            ' The old file is removed first so that SELECT ... INTO creates the
                            ' destination fresh.
                            Kill(strfullpath)
                        End If

                        Dim strQuery As String = "", intIndex As Integer = 0, intIDEqui As Integer = 0
                        Dim strNomeEqui As String = ""

                        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
                        Dim strLogTable As String = ""
                        Dim intMaxTableNumber As Integer = dbLog.TableDefs.Count

                        ' The name match ignores case, and the stored name is kept so the query
                        ' uses the table's exact spelling.
                        For intIndex = 0 To (dbLog.TableDefs.Count - 1)
                            If StrComp(dbLog.TableDefs(intIndex).Name, strNomeEqui & "_Log", vbTextCompare) = 0 Then
                                strLogTable = dbLog.TableDefs(intIndex).Name
                                Exit For
                            End If
                        Next intIndex
                        If strLogTable.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            dbLog.Close()
                            Exit Sub
                        End If
                        Dim fi As IO.FileInfo
                        fi = My.Computer.FileSystem.GetFileInfo(strfullpath)
                        Dim strDirectory As String = fi.DirectoryName
                        Dim strFileNameExport As String = fi.Name
                        Dim strFileExtension As String = fi.Extension

                        ' FilterIndex is 1-based in the order of the filter string: 1 is the Excel
                        ' entry and 2 is the HTML entry.
                        Select Case SFD.FilterIndex
                            Case 1
                                strQuery = "SELECT * INTO [Excel 8.0;Database=" & strfullpath & "].[Sheet1] FROM [" & strLogTable & "] ;"

                            Case 2

                                ' For HTML, the directory is the ISAM database and the file name
                                ' is the table, so the export is written as that file inside the
                                ' directory.
                                strQuery = "SELECT * INTO [HTML Export;Database=" & strDirectory & "]." & strFileNameExport & " FROM [" & strLogTable & "] ;"
                        End Select
                        dbLog.Execute(strQuery)
                        MsgBox((GetStrings(118 + gintLanguage)), MsgBoxStyle.Information)
                        dbLog.Close()
                    End If
                End If
            End If

        Catch
            ' The catch picks its message from the filter the user chose.
            Select Case SFD.FilterIndex
                Case 1
                    MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)
                Case 2
                    MsgBox(GetStrings(528 + gintLanguage), MsgBoxStyle.Information)
            End Select
        End Try

    End Sub

    ''' <summary>
    ''' Opens an existing .Log file. It checks that the file holds the equipment's table, adds any
    ''' of the listed columns the file lacks, and fills empty values in the newly relevant fields.
    ''' Only then does it make the file current and reload the grid and the compensation controls.
    ''' An error at any step shows message 269, and gstrFilePathLOG stays unchanged if the error
    ''' comes before it is assigned.
    ''' </summary>
    Private Sub cmdExistente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExistente.Click
        Dim rsCmd As DAO.Recordset, strQuery As String = ""
        Dim dbLog As Object
        Dim blnUpDateTable As Boolean = False

        Dim strFullPath As String

        Dim OFD As New OpenFileDialog

        Try
            OFD.InitialDirectory = gstrAppPath & "Working"
            OFD.Filter = "Files (*.log)|*.log"
            OFD.FilterIndex = 2
            OFD.RestoreDirectory = True
            OFD.Title = GetStrings(529 + gintLanguage)
            If OFD.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Dim strFilePathImport As String = OFD.FileName

                strFullPath = strFilePathImport
                ' dbLog is declared as Object, so the TableDefs and Close calls on it are
                ' late-bound.
                dbLog = DAODBEngine_definst.OpenDatabase(strFullPath)

                Dim strLogName As String = ""
                Dim intIDEqui As Integer = 0, strNomeEqui As String = ""
                Dim strLogTable As String = "", intIndex As Integer = 0
                Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)


                ' For these IDs a file without a table named equipment + "_Log" (compared without
                ' regard to case) is rejected and closed before anything in it is altered. Other
                ' IDs skip this check.
                Select Case intIDEqui
                    Case 36, 37, 38, 39, 41, 42
                        strLogTable = ""


                        For intIndex = 0 To (dbLog.TableDefs.Count - 1)
                            If StrComp(dbLog.TableDefs(intIndex).Name, strNomeEqui & "_Log", vbTextCompare) = 0 Then
                                strLogTable = dbLog.TableDefs(intIndex).Name
                                Exit For
                            End If
                        Next intIndex
                        If strLogTable.Length = 0 Then
                            MsgBox("O arquivo não pode ser aberto! Possíveis causas: Arquivo não pertence ao equipamento selecionado ou arquivo danificado.", MsgBoxStyle.Exclamation)
                            dbLog.Close()
                            Exit Sub
                        End If
                End Select
                ' intNumCmd must equal the number of Case entries below. A higher value would
                ' reach an index with no Case and an empty field name.
                Const intNumCmd = 10


                For intIndex = 1 To intNumCmd
                    Dim strCmdName As String = ""
                    Dim intValueType As Integer = 0, valueDefault As Object
                    Select Case intIndex
                        Case 1
                            strCmdName = "Selecionado"
                            ' 1 and 7 are DAO DataTypeEnum codes: 1 is dbBoolean and 7 is
                            ' dbDouble.
                            intValueType = 1
                            valueDefault = True
                        Case 2
                            strCmdName = "BRIX_ON"
                            intValueType = 7
                            valueDefault = 0
                        Case 3
                            strCmdName = "Nivel"
                            intValueType = 7
                            valueDefault = 0
                        Case 4
                            strCmdName = "Pureza"
                            intValueType = 7
                            valueDefault = 0
                        Case 5
                            strCmdName = "BRIX_ON"
                            intValueType = 7
                            valueDefault = 0
                        Case 6
                            strCmdName = "DEFA_COMP"
                            intValueType = 7
                            valueDefault = 0

                        Case 7
                            strCmdName = "ATEN_COMP"
                            intValueType = 7
                            valueDefault = 0
                        Case 8
                            strCmdName = "TAMO_COMP"
                            intValueType = 7
                            valueDefault = 0
                        Case 9
                            strCmdName = "COEF_TEMP"
                            intValueType = 7
                            valueDefault = 0
                        Case 10
                            strCmdName = "HabTempComp"
                            intValueType = 1
                            valueDefault = False
                    End Select

                    ' Once any column has been added, blnUpDateTable stays True for the backfill
                    ' below.
                    If Not MOD_FunBool_CampoExistente(dbLog, strNomeEqui & "_Log", strCmdName) Then
                        Mod_DataBase.Mod_SubAdicionaCampo(dbLog, strNomeEqui & "_Log", strCmdName, intValueType, 2, False, False, False)
                        blnUpDateTable = True
                    End If
                Next

                ' The backfill sets Selecionado to True and Nivel, Pureza and BRIX_ON to 0 where
                ' they are empty, keeping the values a row has. The compensation columns stay
                ' null, and the display shows them empty.
                If blnUpDateTable Then
                    strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] " & _
                                        " ORDER BY [Index] ASC  ; "

                    rsCmd = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If Not rsCmd.EOF Then
                        While Not rsCmd.EOF
                            rsCmd.Edit()
                            ' Only nulls are replaced, so values a row already has survive the
                            ' upgrade.
                            If IsDBNull(rsCmd.Fields("Selecionado").Value) Then rsCmd.Fields("Selecionado").Value = True
                            If IsDBNull(rsCmd.Fields("Nivel").Value) Then rsCmd.Fields("Nivel").Value = 0
                            If IsDBNull(rsCmd.Fields("Pureza").Value) Then rsCmd.Fields("Pureza").Value = 0
                            If IsDBNull(rsCmd.Fields("BRIX_ON").Value) Then rsCmd.Fields("BRIX_ON").Value = 0
                            rsCmd.Update(1, False)
                            rsCmd.MoveNext()
                        End While
                    End If
                    rsCmd.Close()
                End If

                ' The path is published only after the checks and the upgrade succeed.
                ' Sub_ShowDataGridLog then copies it into txtFilePath.
                gstrFilePathLOG = strFullPath

                Call Sub_ShowDataGridLog()
                ' The compensation controls are loaded after the grid. A change to the check box
                ' here writes HabTempComp to every row of the newly opened file.
                Call Sub_ShowTempCoefTemp()

            End If

        Catch

            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)

        End Try
    End Sub

    ''' <summary>
    ''' Appends one point to the log with the current live values read from the _Modbus table of
    ''' gdbTrab. The new Index is the highest Index plus 1, or 0 for an empty table, and its TAG is
    ''' "P" followed by that Index. Example: with a highest Index of 7, the new record gets Index 8
    ''' and TAG "P8". The grid is then reloaded from the file.
    ''' </summary>
    Private Sub cmbLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLog.Click


        Dim intID As Integer = 0, strNomeEqui As String = ""
        Dim strVariable As String = "", strMnemonico As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEqui)

        Try


            If txtFilePath.Text.Length = 0 Then
                MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            Dim strQuery As String = "", i As Integer = 0
            Dim rsCmd As DAO.Recordset

            Dim sngCmdDEFA As Double = 0, sngCmdATEN As Double = 0
            Dim sngCmdPOTE As Double = 0, sngCmdFREQ As Double = 0
            Dim sngCmdTempAmostra As Double = 0, sngCmdBRIX_ON As Double = 0

            Dim sngValue As Double = 0.0

            ' Each pass queries by strVariable and stores the Valor in the local picked by i. The
            ' live BRIX value is what ends up in the BRIX_ON field.
            For i = 0 To 5
                Select Case i
                    Case 0
                        strVariable = "DEFA"
                        strMnemonico = "DEFA"
                    Case 1
                        strVariable = "ATEN"
                        strMnemonico = "ATEN"
                    Case 2
                        strVariable = "POTE"
                        strMnemonico = "POTE"
                    Case 3
                        strVariable = "TAMO"
                        strMnemonico = "TAMO"
                    Case 4
                        strVariable = "FREQ"
                        strMnemonico = "FREQ"
                    Case 5
                        strVariable = "BRIX"
                        strMnemonico = "BRIX_ON"

                End Select

                strQuery = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico =  '" & strVariable & "'  ; "

                rsCmd = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' A mnemonic missing from the table leaves its value at 0. A null Valor makes CDbl
                ' throw, which lands in the Catch.
                sngValue = 0.0
                If Not rsCmd.EOF Then
                    sngValue = CDbl(rsCmd.Fields("Valor").Value)
                    Select Case i
                        Case 0
                            sngCmdDEFA = sngValue
                        Case 1
                            sngCmdATEN = sngValue
                        Case 2
                            sngCmdPOTE = sngValue
                        Case 3
                            sngCmdTempAmostra = sngValue
                        Case 4
                            sngCmdFREQ = sngValue
                        Case 5
                            sngCmdBRIX_ON = sngValue
                    End Select
                End If
                rsCmd.Close()
            Next i


            Dim rsCtrl As DAO.Recordset, j As Integer = 0

            strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] " & _
                      "ORDER BY [Index] DESC  ; "
            rsCtrl = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rsCtrl.EOF Then
                ' With descending order, the first record holds the highest Index, so adding 1
                ' gives the next free number.
                rsCtrl.MoveFirst()
                j = rsCtrl.Fields("Index").Value + 1
                rsCtrl.AddNew()
                rsCtrl.Fields("Selecionado").Value = True
                rsCtrl.Fields("Index").Value = j
                ' Now is read twice, so the date field and its text copy may differ by a clock
                ' tick.
                rsCtrl.Fields("Date_Time").Value = DateTime.Now
                rsCtrl.Fields("date_Time_Text").Value = DateTime.Now.ToString()
                rsCtrl.Fields("TAG").Value = "P" & CStr(j)
                rsCtrl.Fields("DEFA").Value = sngCmdDEFA
                rsCtrl.Fields("ATEN").Value = sngCmdATEN
                rsCtrl.Fields("POTE").Value = sngCmdPOTE
                rsCtrl.Fields("TAMO").Value = sngCmdTempAmostra
                rsCtrl.Fields("FREQ").Value = sngCmdFREQ
                rsCtrl.Fields("BRIX_ON").Value = sngCmdBRIX_ON
                rsCtrl.Update(1, False)
            Else
                ' An empty table starts numbering at 0.
                j = 0
                rsCtrl.AddNew()
                rsCtrl.Fields("Selecionado").Value = True
                rsCtrl.Fields("Index").Value = j
                rsCtrl.Fields("Date_Time").Value = DateTime.Now
                rsCtrl.Fields("date_Time_Text").Value = DateTime.Now.ToString()
                rsCtrl.Fields("TAG").Value = "P" & CStr(j)
                rsCtrl.Fields("DEFA").Value = sngCmdDEFA
                rsCtrl.Fields("ATEN").Value = sngCmdATEN
                rsCtrl.Fields("POTE").Value = sngCmdPOTE
                rsCtrl.Fields("TAMO").Value = sngCmdTempAmostra
                rsCtrl.Fields("FREQ").Value = sngCmdFREQ
                rsCtrl.Fields("BRIX_ON").Value = sngCmdBRIX_ON
                rsCtrl.Update(1, False)
            End If
            rsCtrl.Close()

            dbLog.Close()

            Call Sub_ShowDataGridLog()

        Catch
            ' The catch reports "no file" from gstrFilePathLOG, even though the guard above tested
            ' txtFilePath.
            If gstrFilePathLOG.Length = 0 Then
                MsgBox("Não existe arquivo associado.", MsgBoxStyle.Critical)
            Else

                MsgBox(Err.Description, MsgBoxStyle.Critical)

            End If
            Exit Sub
        End Try

    End Sub

    Private Sub cmdGraficoRSxT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If gstrFilePathLOG.Length > 0 Then

        End If
    End Sub

    Private Sub cmdGraficoXSxT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub cmdGraficoBrixXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If gstrFilePathLOG.Length > 0 Then

        End If

    End Sub

    Private Sub dgLog_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellContentClick

    End Sub

    Private Sub Sub_HabilitaDesabilitaMenuApagaReg(ByVal pblnControl As Boolean)
        Dim intIndex As Integer = 0

        ' The item is found by its Name key "MnuApagarReg" in the context menu's item collection.
        MnuWMT305_DataLog.Items("MnuApagarReg").Visible = pblnControl

    End Sub

    Private Sub Sub_HabilitaDesabilitaMenuTempComp(ByVal pblnControl As Boolean)
        Dim intIndex As Integer = 0

        ' Only visible while temperature compensation is checked, because this item feeds
        ' txtCompTemp.
        MnuWMT305_DataLog.Items("MnuTempRef").Visible = pblnControl

    End Sub
    ''' <summary>
    ''' Deletes the log record whose Index is the one shown in the current row (colIndex), whatever
    ''' the grid's sort order. Then every higher Index is shifted down by one so the numbering stays
    ''' contiguous. Example: with Index 0..4, deleting the row of Index 2 removes it, and 3 and 4
    ''' become 2 and 3.
    ''' </summary>
    Private Sub MnuApagarReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuApagarReg.Click
        ' When there is no current row, the grid row position is used instead of an Index value.
        Dim intSelectRow As Integer = If(dgLog.CurrentRow Is Nothing, dgLog.CurrentCellAddress.Y, CInt(dgLog.CurrentRow.Cells("colIndex").Value))

        Dim intSelectColumn As Integer = dgLog.CurrentCellAddress.X
        Dim intID As Integer = 0, strNomeEqui As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEqui)

        If MsgBox("você tem certeza que quer apagar o registro nº " & intSelectRow, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        If gstrFilePathLOG.Length > 0 Then
            ' The grid is emptied before the file changes and refilled afterwards, so it never
            ' shows Indexes that the shift has already renumbered.
            dgLog.Rows.Clear()
            Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            dbLog.Execute("DELETE * FROM [" & strNomeEqui & "_Log] WHERE [Index] = " & intSelectRow & "; ")
            ' This shift keeps the numbering contiguous. It also keeps cmbLog_Click numbering new
            ' points from the highest Index.
            dbLog.Execute("UPDATE [" & strNomeEqui & "_Log] SET [Index] = [Index] - 1 WHERE [Index] > " & intSelectRow & "; ")
            dbLog.Close()
            Call Sub_ShowDataGridLog()

        End If

    End Sub

    Private Sub dgLog_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseMove

    End Sub

    Private Sub dgLog_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseClick
        ' Only the right button reaches this code. It sets the visibility of both menu items and
        ' attaches the menu to the grid.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Sub_HabilitaDesabilitaMenuApagaReg(True)
            Call Sub_HabilitaDesabilitaMenuTempComp(chkHabCompTemp.Checked)
            dgLog.ContextMenuStrip = MnuWMT305_DataLog
        End If
    End Sub

    ''' <summary>
    ''' With compensation checked, the compensated values are transferred, and the coefficient and
    ''' temperature are saved to _TEMPCOMP only when the transfer returns True, that is, when it was
    ''' neither cancelled nor failed. Unchecked, the raw values are transferred.
    ''' </summary>
    Private Sub cmbTransfLinDEF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransfLinDEF.Click

        If txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If chkHabCompTemp.Checked Then
            If funbln_TransferirLinDefasagemTempComp() Then

                Call Sub_AtualizaTabelaTempComp()
            End If
        Else
            Call sub_TransferirLinDefasagem()
        End If

    End Sub

    ''' <summary>
    ''' Asks for the curve and a confirmation, then writes DEFA and BRIX of each selected row, in
    ''' Index order, to numbered configuration entries. Numbers from the next free one up to 50 are
    ''' then set to 0, so points left from an earlier, longer transfer are cleared. The
    ''' configuration form's grid is refreshed if that form is open.
    ''' </summary>
    Private Sub sub_TransferirLinDefasagem()


        Try
            Dim strQuery As String = ""
            Dim strCurveName As String = "", strCurveName_brix As String = ""
            Dim strNameBase As String = "", strNameBase2 As String = ""
            Dim strNameBase_brix As String = "", strNameBase2_brix As String = ""
            Dim intIndex As Integer = 0, intRecID As Integer = 0
            Dim intNumCMD As Integer = 0

            Dim sngQuery As Single = 0

            Dim intIDEqui As Integer = 0, strNomeEqui As String = "", strCurve As String = ""


            Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            frmWMT305_PopUp_RF.ShowDialog()

            If fbytSelectRF = 1 Then
                strCurve = "RF1"
                strNameBase = "DEFV0"
                strNameBase2 = "DEFV"
                strNameBase_brix = "BRIXDEF0"
                strNameBase2_brix = "BRIXDEF"
                intNumCMD = 50
            ElseIf fbytSelectRF = 2 Then
                strCurve = "RF2"
                strNameBase = "DEFVRF2_0"
                strNameBase2 = "DEFVRF2_"
                strNameBase_brix = "BRIXDEFRF2_0"
                strNameBase2_brix = "BRIXDEFRF2_"
                intNumCMD = 25
            End If


            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de regressão da curva: " & strCurve & ". Os dados de regressão Defasagem existentes serão substituídos. Deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If


            Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            ' Jet stores True as -1, so this filter keeps only selected rows. The loop checks the
            ' same flag again.
            strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] WHERE Selecionado = -1 ORDER BY [Index] ASC  ; "

            Dim rslog As DAO.Recordset = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rslog.EOF Then
                While Not rslog.EOF
                    If rslog.Fields("Selecionado").Value = True Then
                        intRecID = intRecID + 1
                        ' The first base name ends in "0", which gives numbers below 10 a leading
                        ' zero. Example for RF1: the 3rd selected row goes to "DEFV03" and
                        ' "BRIXDEF03", and the 12th goes to "DEFV12" and "BRIXDEF12".
                        If intRecID < 10 Then
                            strCurveName = strNameBase & CStr(intRecID)
                        Else
                            strCurveName = strNameBase2 & CStr(intRecID)
                        End If
                        sngQuery = 0.0
                        If IsDBNull(rslog.Fields("DEFA").Value) Then
                            sngQuery = 0.0
                        Else
                            sngQuery = rslog.Fields("DEFA").Value
                        End If

                        ' The helper's return value does not change the flow. A failed write is
                        ' neither reported nor retried.
                        If MDBFunInt_UpdateConfigWMT305(strCurveName, sngQuery) > 0 Then

                        Else

                        End If


                        If intRecID < 10 Then
                            strCurveName_brix = strNameBase_brix & CStr(intRecID)
                        Else
                            strCurveName_brix = strNameBase2_brix & CStr(intRecID)
                        End If
                        If IsDBNull(rslog.Fields("BRIX").Value) Then
                            sngQuery = 0.0
                        Else
                            sngQuery = rslog.Fields("BRIX").Value
                        End If

                        If MDBFunInt_UpdateConfigWMT305(strCurveName_brix, sngQuery) > 0 Then

                        Else

                        End If


                    End If
                    rslog.MoveNext()
                End While
            End If
            rslog.Close()
            ' After the loop, intRecID is the count of transferred points, so adding 1 gives the
            ' first number to clear. Example: 4 selected rows clear 5 through 50, and none
            ' selected clears 1 through 50.
            intRecID = intRecID + 1


            For intIndex = intRecID To 50
                If intIndex < 10 Then
                    strCurveName = strNameBase & CStr(intIndex)
                Else
                    strCurveName = strNameBase2 & CStr(intIndex)
                End If
                If MDBFunInt_UpdateConfigWMT305(strCurveName, 0.0) > 0 Then

                Else

                End If


                If intIndex < 10 Then
                    strCurveName_brix = strNameBase_brix & CStr(intIndex)
                Else
                    strCurveName_brix = strNameBase2_brix & CStr(intIndex)
                End If

                If MDBFunInt_UpdateConfigWMT305(strCurveName_brix, 0.0) > 0 Then

                End If

            Next

            ' The configuration form is refreshed only if it is already open; its RF1 or RF2 grid
            ' is chosen by fbytSelectRF.
            If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                If fbytSelectRF = 1 Then
                    Call frmWMT305_Config.Sub_PopulateGridLin()
                ElseIf fbytSelectRF = 2 Then
                    Call frmWMT305_Config.Sub_PopulateGridLin_RF2()
                End If

            End If
        Catch
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Works like sub_TransferirLinDefasagem but sends DEFA_COMP instead of DEFA, and clears the
    ''' unused numbers only up to intNumCMD: 50 for RF1, 25 for RF2. It returns False when the user
    ''' declines or an error occurs, so the caller skips saving to _TEMPCOMP. Example: RF2 with 3
    ''' selected rows writes 1 to 3 and clears 4 to 25.
    ''' </summary>
    Private Function funbln_TransferirLinDefasagemTempComp() As Boolean

        Try
            funbln_TransferirLinDefasagemTempComp = True
            Dim strQuery As String = ""
            Dim strCurveName As String = "", strCurveName_brix As String = ""
            Dim strNameBase As String = "", strNameBase2 As String = ""
            Dim strNameBase_brix As String = "", strNameBase2_brix As String = ""
            Dim intIndex As Integer = 0, intRecID As Integer = 0
            Dim intNumCMD As Integer = 0

            Dim sngQuery As Single = 0

            Dim intIDEqui As Integer = 0, strNomeEqui As String = "", strCurve As String = ""


            Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            frmWMT305_PopUp_RF.ShowDialog()

            If fbytSelectRF = 1 Then
                strCurve = "RF1"
                strNameBase = "DEFV0"
                strNameBase2 = "DEFV"
                strNameBase_brix = "BRIXDEF0"
                strNameBase2_brix = "BRIXDEF"
                intNumCMD = 50
            ElseIf fbytSelectRF = 2 Then
                strCurve = "RF2"
                strNameBase = "DEFVRF2_0"
                strNameBase2 = "DEFVRF2_"
                strNameBase_brix = "BRIXDEFRF2_0"
                strNameBase2_brix = "BRIXDEFRF2_"
                intNumCMD = 25
            End If


            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de regressão da curva: " & strCurve & ". Os dados de regressão Defasagem existentes serão substituídos. Deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                funbln_TransferirLinDefasagemTempComp = False

                Exit Function
            End If


            Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] WHERE Selecionado = -1 ORDER BY [Index] ASC  ; "

            Dim rslog As DAO.Recordset = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rslog.EOF Then
                While Not rslog.EOF
                    If rslog.Fields("Selecionado").Value = True Then
                        intRecID = intRecID + 1
                        If intRecID < 10 Then
                            strCurveName = strNameBase & CStr(intRecID)
                        Else
                            strCurveName = strNameBase2 & CStr(intRecID)
                        End If

                        sngQuery = 0.0
                        ' A row never compensated has a null DEFA_COMP, and it is sent as 0.
                        If IsDBNull(rslog.Fields("DEFA_COMP").Value) Then
                            sngQuery = 0.0
                        Else
                            sngQuery = rslog.Fields("DEFA_COMP").Value
                        End If

                        If MDBFunInt_UpdateConfigWMT305(strCurveName, sngQuery) > 0 Then

                        Else

                        End If


                        If intRecID < 10 Then
                            strCurveName_brix = strNameBase_brix & CStr(intRecID)
                        Else
                            strCurveName_brix = strNameBase2_brix & CStr(intRecID)
                        End If
                        If IsDBNull(rslog.Fields("BRIX").Value) Then
                            sngQuery = 0.0
                        Else
                            sngQuery = rslog.Fields("BRIX").Value
                        End If

                        If MDBFunInt_UpdateConfigWMT305(strCurveName_brix, sngQuery) > 0 Then

                        Else

                        End If


                    End If
                    rslog.MoveNext()
                End While
            End If
            rslog.Close()
            intRecID = intRecID + 1


            For intIndex = intRecID To intNumCMD
                If intIndex < 10 Then
                    strCurveName = strNameBase & CStr(intIndex)
                Else
                    strCurveName = strNameBase2 & CStr(intIndex)
                End If
                If MDBFunInt_UpdateConfigWMT305(strCurveName, 0.0) > 0 Then

                Else

                End If


                If intIndex < 10 Then
                    strCurveName_brix = strNameBase_brix & CStr(intIndex)
                Else
                    strCurveName_brix = strNameBase2_brix & CStr(intIndex)
                End If

                If MDBFunInt_UpdateConfigWMT305(strCurveName_brix, 0.0) > 0 Then

                End If

            Next

            If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                If fbytSelectRF = 1 Then
                    Call frmWMT305_Config.Sub_PopulateGridLin()
                ElseIf fbytSelectRF = 2 Then
                    Call frmWMT305_Config.Sub_PopulateGridLin_RF2()
                End If

            End If
        Catch
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
            funbln_TransferirLinDefasagemTempComp = False
        End Try
    End Function

    ''' <summary>
    ''' Same dispatch as the phase transfer: the compensated attenuation transfer followed by the
    ''' _TEMPCOMP save when checked, or the raw transfer otherwise.
    ''' </summary>
    Private Sub cmbTransfLinATEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransfLinATEN.Click

        If txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If chkHabCompTemp.Checked Then
            If funbln_TransferirLinAtenuacaoTempComp() Then

                Call Sub_AtualizaTabelaTempComp()
            End If
        Else
            Call sub_TransferirLinAtenuacao()
        End If

    End Sub

    ''' <summary>
    ''' Sends ATEN_COMP and Brix of each selected row to the ATENV and BRIXATEN entries (or their
    ''' RF2 forms), then zeroes the numbers above the last one up to intNumCMD. Every row is read
    ''' and the selection is tested in the loop, not in the SQL. Returns False on decline or error.
    ''' </summary>
    Private Function funbln_TransferirLinAtenuacaoTempComp() As Boolean

        Try
            funbln_TransferirLinAtenuacaoTempComp = True
            Dim strQuery As String = ""
            Dim strCurveName As String = "", strCurveName_brix As String = ""
            Dim strNameBase As String = "", strNameBase2 As String = ""
            Dim strNameBase_brix As String = "", strNameBase2_brix As String = ""
            Dim intIndex As Integer = 0, intRecID As Integer = 0
            Dim intNumCMD As Integer = 0

            Dim sngQuery As Single = 0

            Dim intIDEqui As Integer = 0, strNomeEqui As String = "", strCurve As String = ""


            Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            frmWMT305_PopUp_RF.ShowDialog()

            If fbytSelectRF = 1 Then
                strCurve = "RF1"
                strNameBase = "ATENV0"
                strNameBase2 = "ATENV"
                strNameBase_brix = "BRIXATEN0"
                strNameBase2_brix = "BRIXATEN"
                intNumCMD = 50
            ElseIf fbytSelectRF = 2 Then
                strCurve = "RF2"
                strNameBase = "ATENVRF2_0"
                strNameBase2 = "ATENVRF2_"
                strNameBase_brix = "BRIXATENRF2_0"
                strNameBase2_brix = "BRIXATENRF2_"
                intNumCMD = 25
            End If


            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de regressão " & strCurve & ". Os dados de regressão Atenuação existentes serão substituídos. Deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                funbln_TransferirLinAtenuacaoTempComp = False

                Exit Function
            End If


            Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "

            Dim rslog As DAO.Recordset = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rslog.EOF Then
                While Not rslog.EOF
                    If rslog.Fields("Selecionado").Value = True Then
                        intRecID = intRecID + 1
                        If intRecID < 10 Then
                            strCurveName = strNameBase & CStr(intRecID)
                        Else
                            strCurveName = strNameBase2 & CStr(intRecID)
                        End If
                        sngQuery = 0.0
                        If IsDBNull(rslog.Fields("ATEN_COMP").Value) Then
                            sngQuery = 0.0
                        Else
                            sngQuery = rslog.Fields("ATEN_COMP").Value
                        End If

                        If MDBFunInt_UpdateConfigWMT305(strCurveName, sngQuery) > 0 Then

                        Else

                        End If


                        If intRecID < 10 Then
                            strCurveName_brix = strNameBase_brix & CStr(intRecID)
                        Else
                            strCurveName_brix = strNameBase2_brix & CStr(intRecID)
                        End If
                        If IsDBNull(rslog.Fields("Brix").Value) Then
                            sngQuery = 0.0
                        Else
                            sngQuery = rslog.Fields("Brix").Value
                        End If

                        If MDBFunInt_UpdateConfigWMT305(strCurveName_brix, sngQuery) > 0 Then

                        Else

                        End If


                    End If
                    rslog.MoveNext()
                End While
            End If
            rslog.Close()
            intRecID = intRecID + 1


            For intIndex = intRecID To intNumCMD
                If intIndex < 10 Then
                    strCurveName = strNameBase & CStr(intIndex)
                Else
                    strCurveName = strNameBase2 & CStr(intIndex)
                End If
                If MDBFunInt_UpdateConfigWMT305(strCurveName, 0.0) > 0 Then

                Else

                End If


                If intIndex < 10 Then
                    strCurveName_brix = strNameBase_brix & CStr(intIndex)
                Else
                    strCurveName_brix = strNameBase2_brix & CStr(intIndex)
                End If

                If MDBFunInt_UpdateConfigWMT305(strCurveName_brix, 0.0) > 0 Then

                End If

            Next

            If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                If fbytSelectRF = 1 Then
                    Call frmWMT305_Config.Sub_PopulateGridLin()
                ElseIf fbytSelectRF = 2 Then
                    Call frmWMT305_Config.Sub_PopulateGridLin_RF2()
                End If

            End If
        Catch
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
            funbln_TransferirLinAtenuacaoTempComp = False
        End Try
    End Function


    ''' <summary>
    ''' Raw counterpart of the routine above: it sends ATEN instead of ATEN_COMP and clears the
    ''' unused numbers up to 50 for either curve.
    ''' </summary>
    Private Sub sub_TransferirLinAtenuacao()

        Try
            Dim strQuery As String = ""
            Dim strCurveName As String = "", strCurveName_brix As String = ""
            Dim strNameBase As String = "", strNameBase2 As String = ""
            Dim strNameBase_brix As String = "", strNameBase2_brix As String = ""
            Dim intIndex As Integer = 0, intRecID As Integer = 0
            Dim intNumCMD As Integer = 0

            Dim sngQuery As Single = 0

            Dim intIDEqui As Integer = 0, strNomeEqui As String = "", strCurve As String = ""


            Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            frmWMT305_PopUp_RF.ShowDialog()

            If fbytSelectRF = 1 Then
                strCurve = "RF1"
                strNameBase = "ATENV0"
                strNameBase2 = "ATENV"
                strNameBase_brix = "BRIXATEN0"
                strNameBase2_brix = "BRIXATEN"
                intNumCMD = 50
            ElseIf fbytSelectRF = 2 Then
                strCurve = "RF2"
                strNameBase = "ATENVRF2_0"
                strNameBase2 = "ATENVRF2_"
                strNameBase_brix = "BRIXATENRF2_0"
                strNameBase2_brix = "BRIXATENRF2_"
                intNumCMD = 25
            End If


            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de regressão " & strCurve & ". Os dados de regressão Atenuação existentes serão substituídos. Deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If


            Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "

            Dim rslog As DAO.Recordset = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rslog.EOF Then
                While Not rslog.EOF
                    If rslog.Fields("Selecionado").Value = True Then
                        intRecID = intRecID + 1
                        If intRecID < 10 Then
                            strCurveName = strNameBase & CStr(intRecID)
                        Else
                            strCurveName = strNameBase2 & CStr(intRecID)
                        End If
                        sngQuery = 0.0
                        If IsDBNull(rslog.Fields("ATEN").Value) Then
                            sngQuery = 0.0
                        Else
                            sngQuery = rslog.Fields("ATEN").Value
                        End If

                        If MDBFunInt_UpdateConfigWMT305(strCurveName, sngQuery) > 0 Then

                        Else

                        End If


                        If intRecID < 10 Then
                            strCurveName_brix = strNameBase_brix & CStr(intRecID)
                        Else
                            strCurveName_brix = strNameBase2_brix & CStr(intRecID)
                        End If
                        If IsDBNull(rslog.Fields("Brix").Value) Then
                            sngQuery = 0.0
                        Else
                            sngQuery = rslog.Fields("Brix").Value
                        End If

                        If MDBFunInt_UpdateConfigWMT305(strCurveName_brix, sngQuery) > 0 Then

                        Else

                        End If


                    End If
                    rslog.MoveNext()
                End While
            End If
            rslog.Close()
            intRecID = intRecID + 1


            For intIndex = intRecID To 50
                If intIndex < 10 Then
                    strCurveName = strNameBase & CStr(intIndex)
                Else
                    strCurveName = strNameBase2 & CStr(intIndex)
                End If
                If MDBFunInt_UpdateConfigWMT305(strCurveName, 0.0) > 0 Then

                Else

                End If


                If intIndex < 10 Then
                    strCurveName_brix = strNameBase_brix & CStr(intIndex)
                Else
                    strCurveName_brix = strNameBase2_brix & CStr(intIndex)
                End If

                If MDBFunInt_UpdateConfigWMT305(strCurveName_brix, 0.0) > 0 Then

                End If

            Next

            If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                If fbytSelectRF = 1 Then
                    Call frmWMT305_Config.Sub_PopulateGridLin()
                ElseIf fbytSelectRF = 2 Then
                    Call frmWMT305_Config.Sub_PopulateGridLin_RF2()
                End If
            End If


        Catch
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

    Private Sub dgLog_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLog.SelectionChanged

    End Sub

    Private Sub MnuWMT305_DataLog_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWMT305_DataLog.Opening

    End Sub

    ''' <summary>
    ''' Offers the current row's sample temperature as the reference temperature. Because
    ''' sngNewValue is an Integer, the value is rounded to a whole number; for example, 25.6 becomes
    ''' 26. Only txtCompTemp changes, and nothing is stored until a compensation button is used.
    ''' </summary>
    Private Sub MnuTempRefe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuTempRef.Click
        Dim intSelectRow As Integer = dgLog.CurrentCellAddress.Y

        Dim intSelectColumn As Integer = dgLog.CurrentCellAddress.X
        Dim sngNewValue As Integer = dgLog.CurrentRow.Cells("ColTempAmostra").Value

        If MsgBox("Você deseja usar o valor " & sngNewValue & " como a Temperatura de Compensação? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            txtCompTemp.Text = sngNewValue
        Else

        End If


    End Sub

    ''' <summary>
    ''' For each row with a DEFA value, stores the coefficient and the reference temperature in the
    ''' row, then sets DEFA_COMP to Round((TAMO_COMP - TAMO) * coef + DEFA). IDs 41 and 42 use the
    ''' coefficient with its sign inverted, and any other ID stores only the coefficient and
    ''' temperature. Example: reference 25, TAMO 30, coefficient 2 and DEFA 100 give 90 for ID 39
    ''' and 110 for ID 41. The grid is reloaded afterwards.
    ''' </summary>
    Private Sub cmdCompFase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompFase.Click
        If txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IsNumeric(txtCompTemp.Text) Then
            MsgBox("É necessário selecionar a temperatura de compensação antes de continuar.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim db As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing

        Try

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            db = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            Dim strQuery As String = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC;"

            rs = db.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then
                While Not rs.EOF


                    If IsDBNull(rs.Fields("DEFA").Value) Then

                    Else

                        rs.Edit()

                        rs.Fields("COEF_TEMP").Value = nUDCoefComp.Value
                        ' TAMO_COMP is written before the formula so the calculation below reads
                        ' the new reference value back from the record.
                        rs.Fields("TAMO_COMP").Value = CSng(txtCompTemp.Text)

                        If intIDEqui = 39 Or intIDEqui = 40 Then

                            ' Math.Round with no digits rounds to a whole number using banker's
                            ' rounding, so 90.5 becomes 90 and 91.5 becomes 92.
                            rs.Fields("DEFA_COMP").Value = Math.Round(((CSng(rs.Fields("TAMO_COMP").Value) - CSng(rs.Fields("TAMO").Value)) * Convert.ToSingle(nUDCoefComp.Value)) + CSng(rs.Fields("DEFA").Value))

                        ElseIf intIDEqui = 41 Or intIDEqui = 42 Then

                            rs.Fields("DEFA_COMP").Value = Math.Round(((CSng(rs.Fields("TAMO_COMP").Value) - CSng(rs.Fields("TAMO").Value)) * (-1 * Convert.ToSingle(nUDCoefComp.Value))) + CSng(rs.Fields("DEFA").Value))


                        End If

                        rs.Update(1, False)
                    End If


                    rs.MoveNext()
                End While
            End If

            Call Sub_ShowDataGridLog()

        Catch ex As Exception
            MsgBox("Ocorreu um erro durante a compensação de temperatura: " & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally

            ' The recordset and database are closed even after an error. Without this the .Log
            ' file would stay open for the next routine.
            If rs IsNot Nothing Then
                rs.Close()
                rs = Nothing
            End If
            If db IsNot Nothing Then
                db.Close()
                db = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a single record in gdbTrab's _TEMPCOMP table: the first record is edited if one
    ''' exists, otherwise one is added. Non-numeric text is reset to "0" first, so CSng cannot fail,
    ''' and TIMESTAMP records when the values were saved.
    ''' </summary>
    Private Sub Sub_AtualizaTabelaTempComp()
        Dim intIDEqui As Integer = 0, strNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        If Not IsNumeric(txtCompTemp.Text) Then
            txtCompTemp.Text = CStr(0)
        End If

        Dim strQuery As String = "SELECT * FROM [" & strNomeEqui & "_TEMPCOMP] ; "

        Dim rsCmd As DAO.Recordset = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsCmd.EOF Then
            rsCmd.MoveFirst()
            rsCmd.Edit()
            rsCmd.Fields("COEFCOMP").Value = nUDCoefComp.Value
            rsCmd.Fields("TEMPCOMP").Value = CSng(txtCompTemp.Text)
            rsCmd.Fields("TIMESTAMP").Value = Date.Now
            rsCmd.Update(1, False)
        Else
            rsCmd.AddNew()
            rsCmd.Fields("COEFCOMP").Value = nUDCoefComp.Value
            rsCmd.Fields("TEMPCOMP").Value = CSng(txtCompTemp.Text)
            rsCmd.Fields("TIMESTAMP").Value = Date.Now
            rsCmd.Update(1, False)
        End If
        rsCmd.Close()
    End Sub

    ''' <summary>
    ''' Shows or hides the compensated columns and enables the compensation controls, then writes
    ''' the flag to every log row so the next load restores this state. The context menu item
    ''' follows the same flag.
    ''' </summary>
    Private Sub chkHabCompTemp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabCompTemp.CheckedChanged


        If chkHabCompTemp.Checked Then
            cmdCompATEN.Enabled = True
            cmdCompFase.Enabled = True
            nUDCoefComp.Enabled = True
            ColDEFA_COMP.Visible = True
            ColATEN_COMP.Visible = True
            Col_COMP_TEMP.Visible = True

        Else
            cmdCompATEN.Enabled = False
            cmdCompFase.Enabled = False
            nUDCoefComp.Enabled = False
            ColDEFA_COMP.Visible = False
            ColATEN_COMP.Visible = False
            Col_COMP_TEMP.Visible = False
        End If

        Call FunBlnHabilitaFlagTempCompLog()
        Call Sub_HabilitaDesabilitaMenuTempComp(chkHabCompTemp.Checked)
    End Sub
    ''' <summary>
    ''' Writes the check box state to HabTempComp in every log row, which is where
    ''' Sub_ShowTempCoefTemp reads it back. Returns True after writing and False on any error. With
    ''' no log path it writes nothing and returns the Boolean default, False.
    ''' </summary>
    Private Function FunBlnHabilitaFlagTempCompLog() As Boolean
        Dim intIDEqui As Integer = 0, strNomeEqui As String = ""
        Dim strQuery As String
        Dim rsCmd As DAO.Recordset
        Dim dbLog As DAO.Database

        Try
            If gstrFilePathLOG.Length > 0 Then
                Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
                FunBlnHabilitaFlagTempCompLog = True
                dbLog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

                strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "

                rsCmd = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rsCmd.EOF Then
                    While Not rsCmd.EOF

                        rsCmd.Edit()
                        rsCmd.Fields("HabTempComp").Value = chkHabCompTemp.Checked
                        rsCmd.Update(1, False)
                        rsCmd.MoveNext()
                    End While
                    rsCmd.Close()
                End If

            End If
        Catch
            FunBlnHabilitaFlagTempCompLog = False
        End Try


    End Function
    ''' <summary>
    ''' For each row with a DEFA value, stores the coefficient and the reference temperature, and
    ''' sets ATEN_COMP to Round((TAMO_COMP - TAMO) * coef + ATEN). The same sign is used for every
    ''' ID. The values are then saved to _TEMPCOMP and the grid is reloaded. Example: reference 25,
    ''' TAMO 20, coefficient 1.5 and ATEN 40 give 47.5, which banker's rounding turns into 48.
    ''' </summary>
    Private Sub cmdCompATEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompATEN.Click
        Dim intIndex As Integer = 0
        Dim intIDEqui As Integer = 0, strNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        If txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim dbLog As DAO.Database
        Try
            ' A file that cannot be opened gets its own message and stops here, before any row is
            ' touched.
            dbLog = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
        Catch
            MsgBox("Não foi possível abrir o arquivo de LOG de DADOS.", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        If Not IsNumeric(txtCompTemp.Text) Then
            MsgBox("É necessário selecionar a temperatura de compensação antes de continuar.", MsgBoxStyle.Exclamation)

            Exit Sub
        Else
        End If

        Dim strQuery As String = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "
        Dim rsCmd As DAO.Recordset = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsCmd.EOF Then
            While Not rsCmd.EOF


                Dim sngDEFACAL As Single = 0.0

                If IsDBNull(rsCmd.Fields("DEFA").Value) Then

                Else
                    rsCmd.Edit()
                    rsCmd.Fields("COEF_TEMP").Value = nUDCoefComp.Value
                    rsCmd.Fields("TAMO_COMP").Value = CSng(txtCompTemp.Text)
                    rsCmd.Fields("ATEN_COMP").Value = Math.Round(((rsCmd.Fields("TAMO_COMP").Value - rsCmd.Fields("TAMO").Value) * nUDCoefComp.Value) + rsCmd.Fields("ATEN").Value)
                    rsCmd.Update(1, False)
                End If

                rsCmd.MoveNext()
            End While
        End If
        rsCmd.Close()

        Call Sub_AtualizaTabelaTempComp()
        Call Sub_ShowDataGridLog()
    End Sub

    ''' <summary>
    ''' After the password dialog, the compensation controls are shown only when fstrSenhaTempComp
    ''' matches the fixed code; otherwise they are hidden and the handler stops. On a match while
    ''' online, two commands are appended to gAsyncCmmdSend with CommandIndex 1930 and 1931 and a
    ''' timeout of 1000.
    ''' </summary>
    Private Sub cmdLoginCompTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoginCompTemp.Click
        Dim strSenhaTempComp As String = ""
        If txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        frmWMT305_LogSenha.ShowDialog()

        If fstrSenhaTempComp = "9999" Then
            chkHabCompTemp.Visible = True

            lblTempComp.Visible = True
            txtCompTemp.Visible = True
            lblCoefComp.Visible = True
            nUDCoefComp.Visible = True
            cmdCompFase.Visible = True
            cmdCompATEN.Visible = True
        Else
            chkHabCompTemp.Visible = False

            lblTempComp.Visible = False
            txtCompTemp.Visible = False
            lblCoefComp.Visible = False
            nUDCoefComp.Visible = False
            cmdCompFase.Visible = False
            cmdCompATEN.Visible = False
            MsgBox("Senha incorreta", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        Dim intVallong As Long = 0

        Dim strBuff As String = ""



        ' Bit 0 of gintOnLineStatus marks an open connection. Offline, the controls are shown but
        ' no commands are queued.
        If gintOnLineStatus And 1 Then
            ' Each command gets a new last slot, made by resizing to UBound + 1 with ReDim
            ' Preserve, so entries already queued keep their positions.
            intVallong = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intVallong)
            Dim sngValue As Single = 0
            gintSenhaCalibWMT305 = 9999
            ' Each buffer starts with the device ID byte and carries 16-bit values split into a
            ' high byte (\ &H100) and a low byte (Mod &H100). Example: &H1234 splits into &H12 and
            ' &H34.
            strBuff = (Chr(gbytID)) & "@" & Chr(gintSenhaCalibWMT305 \ &H100) & Chr(gintSenhaCalibWMT305 Mod &H100) & "7" & Chr(CLng(sngValue) \ &H100) & Chr(sngValue Mod &H100)


            gAsyncCmmdSend(intVallong).Buffer = strBuff
            gAsyncCmmdSend(intVallong).TimeOut = 1000
            gAsyncCmmdSend(intVallong).CommandIndex = 1930
            intVallong = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intVallong)

            strBuff = (Chr(gbytID)) & "@" & Chr(gintSenhaCalibWMT305 \ &H100) & Chr(gintSenhaCalibWMT305 Mod &H100) & "6" & Chr(CLng(sngValue) \ &H100) & Chr(sngValue Mod &H100)


            gAsyncCmmdSend(intVallong).Buffer = strBuff
            gAsyncCmmdSend(intVallong).TimeOut = 1000
            gAsyncCmmdSend(intVallong).CommandIndex = 1931
        Else

        End If

    End Sub

    ''' <summary>
    ''' Sends pstrBuffer once, expecting a 9-byte reply, and checks its CRC. It then reads a Single
    ''' from reply bytes 6 to 9 into psngValue. A progress form and the wait cursor are shown while
    ''' the exchange runs. The function returns True only when a valid reply was parsed; a send
    ''' failure, a CRC error, a reply of 2 bytes or fewer, or a second byte of 192 return False.
    ''' </summary>
    Function FunBln_WMT305_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim blnResultFirstTime As Boolean = False
        Dim intI As Integer = 0, bytBuffer(3) As Byte
        Dim strRecData As String = "", strTxData As String = ""
        Dim strValorFloat As String = "", strValorInt As String = ""

        FunBln_WMT305_CalibrarFloat = False

        Application.UseWaitCursor = True


        ' Any runtime error jumps to ERROR_HANDLER, which closes the progress form and returns
        ' False.
        On Error GoTo ERROR_HANDLER

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True


        Dim lngCol As Long
        lngCol = 0

        sub_RxTxImg(False)

        lngCol = lngCol + 1
        sub_UpdatePrgBar(lngCol, False)
        frmMain.sbStatusBar_Panel3.Value = lngCol

        Dim lngLenData As Short, uintBytes As Int32
        lngLenData = 0
        uintBytes = 0

        lngLenData = 9

        strRecData = ""

        For intI = 1 To 1
            If Not (MCO_FunboolEnvRecDado(intI, pstrBuffer, strRecData, lngLenData, False, pintTimeOut)) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' DoEvents runs only for connection types below 2, keeping the window responsive
            ' during those exchanges.
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strRecData)
            If Len(strRecData) > 2 Then


                If MCO_funbool_ComparaCRC(strRecData) Then

                    If Not Asc(Mid(strRecData, 2, 1)) = 192 Then


                        ' The four bytes are copied in reverse order, from reply position 9 down
                        ' to 6, before being handed to the float converter.
                        bytBuffer(0) = Asc(Mid(strRecData, 9, 1))
                        bytBuffer(1) = Asc(Mid(strRecData, 8, 1))
                        bytBuffer(2) = Asc(Mid(strRecData, 7, 1))
                        bytBuffer(3) = Asc(Mid(strRecData, 6, 1))

                        blnResultFirstTime = FunBln_Convert_4BytesToFloat(bytBuffer, psngValue)
                        Exit For


                    ElseIf Asc(Mid(strRecData, 2, 1)) = 192 Then


                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If
                Else

                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False

                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Reached only when the reply is 2 bytes or fewer, because every other path inside the
            ' loop has already left it. intI is 1 here, so this message is always shown in that
            ' case.
            If intI > 0 Then


                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            End If
        Next intI

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WMT305_CalibrarFloat = True
        Application.UseWaitCursor = False

        Exit Function
ERROR_HANDLER:

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False


    End Function

    ''' <summary>
    ''' Online, it opens the calibration form hidden, sets gblnComeFromWMT305DataLogger, sends the
    ''' calibration password and reads all temperature coefficients through that form's button
    ''' handler. Offline, it shows frmWMT305_DataLog_Coef instead.
    ''' </summary>
    Private Sub cmdCoeficientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCoeficientesNew.Click

        If (gintOnLineStatus And 1) Then


            gblnComeFromWMT305DataLogger = True
            ' Show followed by Hide creates and loads the form before its methods are called,
            ' without leaving it on screen.
            frmWMT305_Calibracao.Show()
            frmWMT305_Calibracao.MinimizeBox = True
            frmWMT305_Calibracao.Hide()


            Call frmWMT305_Calibracao.cmdSendPasswordCal()
            Call frmWMT305_Calibracao.cmdLerTodosCoefTemp_Click(frmWMT305_Calibracao.cmdLerTodosCoefTemp, New System.EventArgs())

        Else

            frmWMT305_DataLog_Coef.Show()

        End If


    End Sub

    ''' <summary>
    ''' Same password check as cmdLoginCompTemp_Click, applied to the newer set of controls. It
    ''' never queues device commands.
    ''' </summary>
    Private Sub cmdLoginCompTempNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoginCompTempNew.Click
        Dim strSenhaTempComp As String = ""
        If txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        frmWMT305_LogSenha.ShowDialog()

        If fstrSenhaTempComp = "9999" Then
            chkHabCompTempNew.Visible = True

            cmdCoeficientesNew.Visible = True
            cmdCompTempDefaNew.Visible = True
        Else
            chkHabCompTempNew.Visible = False

            cmdCoeficientesNew.Visible = False
            cmdCompTempDefaNew.Visible = False

            MsgBox("Senha incorreta", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Computes DEFA_COMP from the temperature coefficients stored for the current serial number in
    ''' gdbTrab's _TEMPCOMPV2 table. Only the A coefficients are used: F1_A when TAMO is at most 350
    ''' and F2_A above it, with DEFA_COMP = Round((350 - TAMO) * A + DEFA). Example: TAMO 300, A 0.5
    ''' and DEFA 1000 give 1025, and TAMO 400 with A 0.4 gives 980. With no record for the serial
    ''' number, both coefficients stay 0 and DEFA_COMP equals DEFA rounded.
    ''' </summary>
    Private Sub cmdCompTempDefa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompTempDefaNew.Click
        Dim intIndex As Integer = 0
        Dim sngSegLin_V1_A1 As Single = 0.0, sngSegLin_V1_B1 As Single = 0.0, sngSegLin_V1_C1 As Single = 0.0, sngSegLin_V1_D1 As Single = 0.0
        Dim sngSegLin_V2_A1 As Single = 0.0, sngSegLin_V2_B1 As Single = 0.0, sngSegLin_V2_C1 As Single = 0.0, sngSegLin_V2_D1 As Single = 0.0
        Dim sngSegLin_Brix1 As Single = 0, sngSegLin_Brix2 As Single = 0.0, sngCalcAUX As Single = 0.0
        Dim intIDEqui As Integer = 0, strNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)


        If txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The serial number is concatenated into the query without quotes, so it is compared as a
        ' number.
        Dim strQuery As String = "SELECT * FROM [" & strNomeEqui & "_TEMPCOMPV2] Where SERIAL_NUMBER = " & (gtypCmdLook.intSerialNumber) & " ; "
        Dim rsCmd As DAO.Recordset = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsCmd.EOF Then
            sngSegLin_V1_A1 = CSng(rsCmd.Fields("COEFTEMP_F1_A").Value)
            sngSegLin_V1_B1 = CSng(rsCmd.Fields("COEFTEMP_F1_B").Value)
            sngSegLin_V1_C1 = CSng(rsCmd.Fields("COEFTEMP_F1_C").Value)
            sngSegLin_V1_D1 = CSng(rsCmd.Fields("COEFTEMP_F1_D").Value)
            sngSegLin_Brix1 = CSng(rsCmd.Fields("COEFTEMP_F1_A").Value)

            sngSegLin_V2_A1 = CSng(rsCmd.Fields("COEFTEMP_F2_A").Value)
            sngSegLin_V2_B1 = CSng(rsCmd.Fields("COEFTEMP_F2_B").Value)
            sngSegLin_V2_C1 = CSng(rsCmd.Fields("COEFTEMP_F2_C").Value)
            sngSegLin_V2_D1 = CSng(rsCmd.Fields("COEFTEMP_F2_D").Value)
            sngSegLin_Brix2 = CSng(rsCmd.Fields("COEFTEMP_F2_A").Value)
        Else

        End If
        rsCmd.Close()

        Dim dbLog As DAO.Database
        Try
            dbLog = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
        Catch
            MsgBox("Não foi possível abrir o arquivo de LOG de DADOS.", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ' txtCompTemp must hold a number before any row is changed.
        If Not IsNumeric(txtCompTemp.Text) Then
            MsgBox("É necessário selecionar a temperatura de compensação antes de continuar.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
        End If

        intIndex = 0


        strQuery = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "
        Dim rsCmdv2 As DAO.Recordset = dbLog.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsCmdv2.EOF Then
            While Not rsCmdv2.EOF


                Dim sngDEFACAL As Single = 0.0

                If IsDBNull(rsCmdv2.Fields("DEFA").Value) Then

                Else

                    ' A TAMO of exactly 350 uses the first coefficient, and the term (350 - TAMO)
                    ' is then 0.
                    If rsCmdv2.Fields("TAMO").Value <= 350 Then

                        rsCmdv2.Edit()
                        sngCalcAUX = Math.Round((350 - rsCmdv2.Fields("TAMO").Value) * sngSegLin_Brix1 + rsCmdv2.Fields("DEFA").Value)

                    Else

                        rsCmdv2.Edit()
                        sngCalcAUX = Math.Round((350 - rsCmdv2.Fields("TAMO").Value) * sngSegLin_Brix2 + rsCmdv2.Fields("DEFA").Value)

                    End If
                    ' Both branches leave the record in Edit mode, so this single assignment and
                    ' Update serve either case.
                    rsCmdv2.Fields("DEFA_COMP").Value = sngCalcAUX

                    rsCmdv2.Update(1, False)
                End If

                rsCmdv2.MoveNext()
            End While
        End If
        rsCmdv2.Close()

        Call Sub_ShowDataGridLog()

    End Sub

    Private Sub chkHabCompTempNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabCompTempNew.CheckedChanged

    End Sub


End Class
