' Shows and edits a log for the selected equipment. Each log is a DAO database file whose table
' name is the equipment name plus "_Log". The open file's path is kept in gstrFilePathLOG and
' shown in txtFilePath. Handlers create or open a file, append a record built from the live values
' in the working database gdbTrab, write grid edits back, export to Excel or HTML, and compute
' temperature-compensated DEFA_COMP and ATEN_COMP values. Most handlers call Sub_GetIDandNomeEqui
' for the table prefix, change the file, then call Sub_ShowDataGridLog to rebuild the grid from
' disk, while the transfer routines copy selected rows into numbered regression entries through
' MDBFunInt_UpdateConfigWMT305. Option Compare Text makes every string comparison with = in this
' file ignore case.
Option Compare Text

Imports System.IO

Public Class frmWMT305_DataLog

#Region "Declaração de Variaveis"
    ''' <summary>
    ''' Read after frmWMT305_LogSenha closes. The two login handlers compare it with a fixed code to
    ''' decide whether the compensation controls are shown or hidden again.
    ''' </summary>
    Public fstrSenhaTempComp As String = ""
    ''' <summary>
    ''' Read right after frmWMT305_PopUp_RF closes. In the transfer routines 1 selects the RF1 entry
    ''' names and 2 the RF2 names; any other value leaves the name prefixes empty.
    ''' </summary>
    Public fbytSelectRF As Byte = 0
#End Region

    ''' <summary>
    ''' Fills the grid first and then loads the compensation values. Loading can change
    ''' chkHabCompTemp.Checked, which raises chkHabCompTemp_CheckedChanged and writes the flag back
    ''' to every record before the rest of Load runs.
    ''' </summary>
    Private Sub frmWMT305_DataLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Sub_ShowDataGridLog()
        '
        'Atualiza os dados de temperatura de compensação antes de exibi-los
        Call Sub_ShowTempCoefTemp()
        '
        'Carrega o ID do equipamento e nome do mesmo
        Dim intEquiID As Integer = 0
        ' Sub_GetIDandNomeEqui fills both values by reference. The name becomes the window caption
        ' here and, in every other method, the prefix of the table names.
        Dim strNomeEqui As String = ""
        '
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
        '
        Me.Text = "[" & strNomeEqui & "_Log]"
        '
        'PROCESSO PARA HABILITAR O MENU DE TEMPERATURA DE COMPENSAÇÃO
        If intEquiID = 38 Or intEquiID = 39 Then
            ' For equipment IDs 38 and 39 the frame is always made visible. It is disabled in
            ' automatic mode and enabled in manual mode, as FblnTempCompIsAuto decides. IDs 36 and
            ' 37 only enable it and leave Visible as the designer set it.
            If FblnTempCompIsAuto() = True Then
                Me.gbCompTemp.Visible = True
                Me.gbCompTemp.Enabled = False           'DESABILITA OS CONTROLES DO FRAME DE COMPENSAÇÃO - MODO AUTOMATICO
            Else
                Me.gbCompTemp.Visible = True
                Me.gbCompTemp.Enabled = True            'HABILITA OS CONTROLES DO FRAME DE COMPENSAÇÃO - MODO MANUAL
            End If
            '
        ElseIf intEquiID = 36 Or intEquiID = 37 Then
            'EXIBE O MENU DE COMPENSAÇÃO
            Me.gbCompTemp.Enabled = True
        End If
        '
        If Me.chkHabCompTemp.Checked Then
            ' The three compensation controls follow the checkbox state just loaded by
            ' Sub_ShowTempCoefTemp. chkHabCompTemp_CheckedChanged applies the same rule, plus the
            ' column visibility, on every later change.
            Me.cmdCompATEN.Enabled = True
            Me.cmdCompFase.Enabled = True
            Me.nUDCoefComp.Enabled = True
        Else
            Me.cmdCompATEN.Enabled = False
            Me.cmdCompFase.Enabled = False
            Me.nUDCoefComp.Enabled = False
        End If
    End Sub

#Region "Menu Principal"
    ''' <summary>
    ''' Makes the form an MDI child of frmMain and shows frmMain so the child has a visible
    ''' container. The language strings are applied before the form is first shown.
    ''' </summary>
    Public Sub New()

        ' O Windows Form Designer requer esta chamada.
        InitializeComponent()
        ' Adicione qualquer inicialização após o InitializeComponent().
        '
        Me.MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()                                                  'Exibe o formulário principal
        Call Me.sub_UpdateLanguage_frmWMT305_DataLog()
    End Sub

    ''' <summary>
    ''' Each caption is string number base + gintLanguage, so the language offset selects the
    ''' translated copy of one block of strings. Any failure leaves the designer captions in place,
    ''' because the empty Catch swallows it.
    ''' </summary>
    Sub sub_UpdateLanguage_frmWMT305_DataLog()

        Try
            Me.lblFile.Text = GetStrings(469 + gintLanguage)                             'Nome
            Me.gbLogArquivo.Text = GetStrings(470 + gintLanguage)                         'Arquivo
            Me.cmdNovo.Text = GetStrings(471 + gintLanguage)                                'Novo
            Me.cmdExistente.Text = GetStrings(472 + gintLanguage)                           'Existing

            'Registro
            Me.gbLogRegistro.Text = GetStrings(473 + gintLanguage)                       '"Registro"
            Me.cmbLog.Text = GetStrings(474 + gintLanguage)                              '"Registrar"
            Me.cmdLogAtualizar.Text = GetStrings(475 + gintLanguage)                          'Atualizar

            'Exportar (excel)
            Me.cmdExportar.Text = GetStrings(477 + gintLanguage)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Coleta dos dados no banco"
    ''' <summary>
    ''' Coleta dos dados no banco
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Sub_ShowDataGridLog()

        ' These locals hold one record at a time. Each is reassigned for every record, getting ""
        ' (or True for Selecionado) when the field is null, so no value carries over from the
        ' previous row.
        Dim blnSelecionado As Boolean = True
        Dim strTAG As String = Nothing
        Dim strEvento As String = Nothing
        Dim strDefa As String = Nothing
        Dim strAten As String = Nothing
        Dim strPote As String = Nothing
        Dim strFreq As String = Nothing
        Dim strBrix As String = Nothing
        Dim strBrix_ON As String = Nothing
        Dim strPol As String = Nothing
        Dim strNivel As String = Nothing
        Dim strDefa_Comp As String = Nothing
        Dim strPureza As String = Nothing
        Dim strAten_Comp As String = Nothing
        Dim strTempAmostra As String = Nothing
        Dim strTempAmostraComp As String = Nothing
        '
        Try
            ' With no file open nothing is read, and the grid keeps whatever rows it already has.
            If gstrFilePathLOG.Length > 0 Then
                '
                ' limpa todas as linhas do grid
                dgLog.Rows.Clear()
                '
                Dim intEquiID As Integer = 0
                Dim strNomeEqui As String = ""
                '
                Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
                '
                Dim db As DAO.Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
                '
                '
                Dim strSQL As String
                ' Rows are read in ascending Index order, so the grid order matches the stored
                ' numbering that the delete and append handlers work with.
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "
                '
                Dim rs As DAO.Recordset = db.OpenRecordset(strSQL)
                '
                If Not rs.EOF Then
                    '
                    While Not rs.EOF
                        '
                        If Not IsDBNull(rs.Fields("Selecionado").Value) Then blnSelecionado = rs.Fields("Selecionado").Value Else blnSelecionado = True
                        If Not IsDBNull(rs.Fields("TAG").Value) Then strTAG = rs.Fields("TAG").Value Else strTAG = ""
                        If Not IsDBNull(rs.Fields("Evento").Value) Then strEvento = rs.Fields("Evento").Value Else strEvento = ""
                        If Not IsDBNull(rs.Fields("DEFA").Value) Then strDefa = rs.Fields("DEFA").Value Else strDefa = ""
                        If Not IsDBNull(rs.Fields("DEFA_COMP").Value) Then strDefa_Comp = rs.Fields("DEFA_COMP").Value Else strDefa_Comp = ""
                        If Not IsDBNull(rs.Fields("ATEN").Value) Then strAten = rs.Fields("ATEN").Value Else strAten = ""
                        If Not IsDBNull(rs.Fields("ATEN_COMP").Value) Then strAten_Comp = rs.Fields("ATEN_COMP").Value Else strAten_Comp = ""
                        If Not IsDBNull(rs.Fields("POTE").Value) Then strPote = rs.Fields("POTE").Value Else strPote = ""
                        If Not IsDBNull(rs.Fields("FREQ").Value) Then strFreq = rs.Fields("FREQ").Value Else strFreq = ""
                        If Not IsDBNull(rs.Fields("TAMO").Value) Then strTempAmostra = rs.Fields("TAMO").Value Else strTempAmostra = ""
                        If Not IsDBNull(rs.Fields("TAMO_COMP").Value) Then strTempAmostraComp = rs.Fields("TAMO_COMP").Value Else strTempAmostraComp = ""
                        If Not IsDBNull(rs.Fields("BRIX").Value) Then strBrix = rs.Fields("BRIX").Value Else strBrix = ""
                        If Not IsDBNull(rs.Fields("BRIX_ON").Value) Then strBrix_ON = rs.Fields("BRIX_ON").Value Else strBrix_ON = ""
                        If Not IsDBNull(rs.Fields("Pol").Value) Then strPol = rs.Fields("Pol").Value Else strPol = ""
                        If Not IsDBNull(rs.Fields("Pureza").Value) Then strPureza = rs.Fields("Pureza").Value Else strPureza = ""
                        If Not IsDBNull(rs.Fields("Nivel").Value) Then strNivel = rs.Fields("Nivel").Value Else strNivel = ""

                        '
                        Dim row As String() = New String() {blnSelecionado, _
                                                            rs.Fields("Index").Value, _
                                                            rs.Fields("Date_Time").Value, _
                                                            strTAG, _
                                                            strEvento, _
                                                            strDefa, strDefa_Comp, strAten, strAten_Comp, _
                                                            strTempAmostra, strTempAmostraComp, _
                                                            strPote, strFreq, _
                                                            strBrix, strBrix_ON, strPol, strNivel, _
                                                            strPureza}

                        ' The array order fixes the grid column numbers used elsewhere: 0
                        ' Selecionado, 1 Index, 2 Date_Time, 3 TAG, 4 Evento, 5 DEFA, 6 DEFA_COMP,
                        ' 7 ATEN, 8 ATEN_COMP, 9 TAMO, 10 TAMO_COMP, 11 POTE, 12 FREQ, 13 BRIX, 14
                        ' BRIX_ON, 15 Pol, 16 Nivel, 17 Pureza. SubLogAtualizarValorIndex and
                        ' dgLog_CellValueChanged address cells by these numbers, so reordering the
                        ' array changes which fields they edit.
                        dgLog.Rows.Add(row)
                        '
                        rs.MoveNext()
                    End While
                End If
                '
                rs.Close()
                ' The path box is set only after a full read. Several handlers test txtFilePath to
                ' decide whether a file is associated.
                Me.txtFilePath.Text = gstrFilePathLOG
            End If
        Catch Exception As Exception
            ' Any failure lands here, such as a table missing for the current equipment name or a
            ' missing field. Rows added before the failure stay in the grid.
            MsgBox("Não foi possível abrir o arquivo. Possíveis causas: Arquivo danificado ou pertencente a um outro tipo de equipamento.", MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Coleta dos dados no banco
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Sub_ShowTempCoefTemp()
        ' Walks every record and copies COEF_TEMP, HabTempComp and TAMO_COMP into the controls, so
        ' the last record in Index order decides what is shown. For example, with records 0 to 4
        ' holding TAMO_COMP 20, 20, 25, 25 and 30, the box ends at 30. Null fields give 0 or an
        ' unchecked box.
        Try
            If gstrFilePathLOG.Length > 0 Then
                '
                Dim intEquiID As Integer = 0
                Dim strNomeEqui As String = ""
                '
                Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
                '
                Dim db As DAO.Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
                '
                Dim strSQL As String
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "
                '
                Dim rs As DAO.Recordset = db.OpenRecordset(strSQL)
                '
                If Not rs.EOF Then
                    '
                    While Not rs.EOF
                        '
                        'ATUALIZA CONTROLE COEF_TEMP
                        If Not IsDBNull(rs.Fields("COEF_TEMP").Value) Then Me.nUDCoefComp.Value = rs.Fields("COEF_TEMP").Value Else Me.nUDCoefComp.Value = 0
                        'VERIFICA SE ESTA HABILITADO A FUNÇÃO
                        If Not IsDBNull(rs.Fields("HabTempComp").Value) Then Me.chkHabCompTemp.Checked = rs.Fields("HabTempComp").Value Else Me.chkHabCompTemp.Checked = False
                        If Not IsDBNull(rs.Fields("TAMO_COMP").Value) Then Me.txtCompTemp.Text = rs.Fields("TAMO_COMP").Value Else Me.txtCompTemp.Text = 0
                        '
                        rs.MoveNext()
                    End While
                End If
                '
                rs.Close()
                ' Setting the path box here keeps txtFilePath in step with gstrFilePathLOG even
                ' when only this routine runs.
                Me.txtFilePath.Text = gstrFilePathLOG
            End If
        Catch Exception As Exception
            MsgBox("Não foi possível abrir o arquivo. Possíveis causas: Arquivo danificado ou pertencente a um outro tipo de equipamento.", MsgBoxStyle.Critical)
        End Try
    End Sub

#Region "Funções de gerenciamento de LOG Arquivos"
    ''' <summary>
    ''' Função para atualizar o valor dos coeficientes de temperatura no equipamento
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function funblnUpdateTempCompOnline() As Boolean
        '
        funblnUpdateTempCompOnline = True
        '
        Dim intEquiID As Integer = 0
        ' Reads the CTRL_COMP value from the equipment's _Modbus table in Trab.mdb, and bit value
        ' 2 chooses the mode. Clear means automatic (frame disabled) and set means manual (frame
        ' enabled): 3 And 2 = 2 gives manual, and 1 And 2 = 0 gives automatic. A result of -1 is
        ' treated as no value and returns False; every other path returns the True set at the
        ' start.
        Dim strNomeEqui As String = ""
        '
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
        '
        Dim strSQL As String = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'CTRL_COMP' ;"
        '
        Dim buf As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        '
        If buf <> -1 Then
            '
            If (buf And 2) = 0 Then
                'EXIBE O FRAME DE COMPENSAÇÃO - OCULTOS
                Me.gbCompTemp.Enabled = False
                Me.gbCompTemp.Text = "Compensação Temperatura MODO AUTOMATICO"
            Else
                'EXIBE O FRAME DE COMPENSAÇÃO - HABILITADOS
                Me.gbCompTemp.Enabled = True
                Me.gbCompTemp.Text = "Compensação Temperatura MODO MANUAL"
            End If
            '
        Else
            Return False
        End If
        '
    End Function


    ''' <summary>
    ''' Uses the same bit test as funblnUpdateTempCompOnline, but against the _Config table, and
    ''' queries only when no log file is open. With a file open no query runs and the default False
    ''' comes back, so Load treats the mode as manual. True means bit value 2 is clear; -1 from the
    ''' lookup gives False.
    ''' </summary>
    Private Function FblnTempCompIsAuto() As Boolean
        If gstrFilePathLOG.Length = 0 Then
            Dim intEquiID As Integer = 0
            Dim strNomeEqui As String = ""
            Dim strSQL1 As String = ""
            '
            Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
            '
            Dim strSQL As String = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'CTRL_COMP' ;"
            '
            Dim buf As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            '
            If buf <> -1 Then
                '
                If (buf And 2) = 0 Then
                    'EXIBE O FRAME DE COMPENSAÇÃO - OCULTOS
                    Return True
                Else
                    'EXIBE O FRAME DE COMPENSAÇÃO - HABILITADOS
                    Return False
                End If
                '
            Else
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Funçã para Criar um novo arquivo de LOG
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNovo.Click
        ' Creates a new log file. An existing file at the chosen path is deleted first, a fresh
        ' database is created, and the equipment's _Log table is passed with gdbTrab and the new
        ' database to ModSub_CopiaTabela. The new path then becomes the current log. The grid is
        ' only cleared, not reloaded.
        Dim blnCriou As Boolean = False
        Dim dbNewLog As DAO.Database
        '
        Dim FD As New SaveFileDialog()
        Dim strFilePath As String = String.Empty
        Dim intEquiID As Integer = 0
        Dim strNomeEqui As String = ""
        '
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
        '
        Try
            '
            ' Inicia a janela de dialogo do SaveFile
            FD.InitialDirectory = gstrAppPath & "Working"

            FD.Filter = "Files (*.Log)|*.Log"
            FD.Title = GetStrings(138 + gintLanguage)
            '
            If FD.ShowDialog(Me) = DialogResult.OK Then
                '
                strFilePath = FD.FileName                                   'pega o nome do arquivo novo
                ' FileInfo splits the chosen path so the directory (with a trailing backslash) and
                ' the file name can be passed separately to the create and copy routines.
                Dim RetFile As FileInfo = My.Computer.FileSystem.GetFileInfo(strFilePath)
                '
                If RetFile.Exists Then Kill(RetFile.FullName)
                '
                Call ModSub_CriaBancoDeDados(RetFile.DirectoryName & "\", _
                                             RetFile.Name, _
                                             True, _
                                             blnCriou, _
                                             ".Log")
                '
                dbNewLog = DAODBEngine_definst.OpenDatabase(strFilePath)
                '
                Call ModSub_CopiaTabela(strNomeEqui & "_Log", gdbTrab, dbNewLog, RetFile.DirectoryName & "\", RetFile.Name, strNomeEqui & "_Log")
                dbNewLog.Close()
                '
                Me.txtFilePath.Text = strFilePath
                ' From here on every handler in this form works on the new file, because they all
                ' read gstrFilePathLOG or txtFilePath.
                gstrFilePathLOG = strFilePath
                '
                dgLog.Rows.Clear()
                '
            End If
        Catch Exception As Exception
            ' A failure in the dialog, the delete, the create or the copy shows string 139. If the
            ' failure comes before the path assignment, the previously open log stays current.
            MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Botão para atualizar 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdLogAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogAtualizar.Click
        '
        If Me.txtFilePath.Text.Length = 0 Then
            ' The guard tests txtFilePath, while SubLogAtualizar itself tests gstrFilePathLOG. The
            ' open, new and reload paths set both.
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '
        Call SubLogAtualizar()
    End Sub

    ''' <summary>
    ''' Função para Atualizar o Log Log
    ''' </summary> 
    ''' <remarks></remarks>
    Public Sub SubLogAtualizarValorIndex(ByVal pintIndexRow As Integer, ByVal pintIndexCol As Integer)
        ' Writes one edited grid cell back to its record. The record is found by the row's
        ' colIndex value, not by the row number, and pintIndexCol picks the field using the column
        ' numbers laid down in Sub_ShowDataGridLog.
        Dim intEquiID As Integer = 0
        Dim strNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
        '
        Dim intIndex As Integer = 0
        Dim strTAG As String = ""
        Dim strEvento As String = ""
        Dim strSQL1 As String = ""
        Dim dblDefa As Double = 0.0
        Dim dblAten As Double = 0.0
        Dim dblPote As Double = 0.0
        Dim dblFreq As Double = 0.0
        Dim dblBrix As Double = 0.0
        Dim dblBrixON As Double = 0.0
        Dim dblPol As Double = 0
        '
        If gstrFilePathLOG.Length > 0 Then
            Dim db As DAO.Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
            ' colIndex holds the stored Index, so the lookup finds the right record in whatever
            ' order the grid is sorted.
            intIndex = dgLog.Rows(pintIndexRow).Cells("colIndex").Value
            strSQL1 = "SELECT * FROM [" & strNomeEqui & "_Log] WHERE [Index] = " & intIndex & "  ; "
            Dim rs1 As DAO.Recordset = db.OpenRecordset(strSQL1)
            '
            If Not rs1.EOF Then
                'realiza a edição do primeiro registro
                rs1.Edit()
                ' Columns 1 and 2 (Index and Date_Time) only read the cell and set no field.
                ' Numbers without a case (0, 6, 8, 9, 10, 14, 16) fall through, so Update saves
                ' the record unchanged. Brix, Pol and Pureza turn a non-numeric cell into 0 and
                ' round to three decimals, while the other numeric columns convert the cell
                ' directly.
                Select Case pintIndexCol
                    Case 1
                        intIndex = dgLog.Rows(pintIndexRow).Cells(1).Value
                    Case 2
                        Dim strData As String = dgLog.Rows(pintIndexRow).Cells(2).Value
                    Case 3
                        strTAG = dgLog.Rows(pintIndexRow).Cells(3).Value
                        rs1.Fields("TAG").Value = strTAG
                    Case 4
                        strEvento = dgLog.Rows(pintIndexRow).Cells(4).Value
                        rs1.Fields("Evento").Value = strEvento
                    Case 5
                        dblDefa = dgLog.Rows(pintIndexRow).Cells(5).Value
                        rs1.Fields("DEFA").Value = dblDefa
                    Case 7
                        dblAten = dgLog.Rows(pintIndexRow).Cells(7).Value
                        rs1.Fields("ATEN").Value = dblAten
                    Case 11
                        dblPote = dgLog.Rows(pintIndexRow).Cells(11).Value
                        rs1.Fields("POTE").Value = dblPote
                    Case 12
                        dblFreq = dgLog.Rows(pintIndexRow).Cells(12).Value
                        rs1.Fields("FREQ").Value = dblFreq
                    Case 13
                        ' Example: a cell holding 12.34567 is stored as 12.346, and a cell holding
                        ' text is stored as 0.
                        dblBrix = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(13).Value), dgLog.Rows(pintIndexRow).Cells(13).Value, 0)
                        rs1.Fields("Brix").Value = Math.Round(dblBrix, 3)
                    Case 15
                        dblPol = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(15).Value), dgLog.Rows(pintIndexRow).Cells(15).Value, 0)
                        rs1.Fields("Pol").Value = Math.Round(dblPol, 3)
                    Case 17
                        Dim dblPureza As Double = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(17).Value), dgLog.Rows(pintIndexRow).Cells(17).Value, 0)
                        rs1.Fields("Pureza").Value = Math.Round(dblPureza, 3)
                End Select
                '
                rs1.Update(1, False)
            End If
            '
            rs1.Close()
            db.Close()
        End If
        '
    End Sub

    ''' <summary>
    ''' Função para Atualizar o Log
    ''' </summary> 
    ''' <remarks></remarks>
    Public Sub SubLogAtualizar()
        ' Saves the whole grid back to disk. For each row it looks up the record whose Index
        ' equals the row's colIndex and overwrites the editable fields. After the last row it
        ' reloads the grid from the file, so the display shows the stored, rounded values.
        Dim intEquiID As Integer = 0
        Dim strNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
        '
        Dim intIndex As Integer = 0
        Dim strTAG As String = ""
        Dim strEvento As String = ""
        Dim strSQL1 As String = ""
        Dim dblDefa As Double = 0.0
        Dim dblAten As Double = 0.0
        Dim dblPote As Double = 0.0
        Dim dblFreq As Double = 0.0
        Dim dblBrix As Double = 0.0
        Dim dblBrixON As Double = 0.0
        Dim dblPol As Double = 0
        Dim dblNivel As Double = 0
        Dim dblPureza As Double = 0

        '
        If gstrFilePathLOG.Length > 0 Then
            Dim db As DAO.Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
            '
            For intIndex = 0 To dgLog.Rows.Count - 1
                '
                Dim blnSELECT As Boolean = dgLog.Rows(intIndex).Cells("ColSelect").Value
                Dim intIndexLog As Integer = dgLog.Rows(intIndex).Cells("colIndex").Value
                Dim strData As String = dgLog.Rows(intIndex).Cells("colDataHora").Value
                strTAG = dgLog.Rows(intIndex).Cells("colTag").Value
                strEvento = dgLog.Rows(intIndex).Cells("colEvento").Value
                ' A numeric cell that is empty or not a number becomes 0 before saving, so a blank
                ' cell overwrites the stored value with 0.
                dblDefa = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("ColDEFA").Value), dgLog.Rows(intIndex).Cells("ColDEFA").Value, 0)
                dblAten = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("colATEN").Value), dgLog.Rows(intIndex).Cells("colATEN").Value, 0)
                dblPote = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("colPotenciaSinal").Value), dgLog.Rows(intIndex).Cells("colPotenciaSinal").Value, 0)
                dblFreq = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("colFrequencia").Value), dgLog.Rows(intIndex).Cells("colFrequencia").Value, 0)
                Dim dblTempAmostra As Double = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("ColTempAmostra").Value), dgLog.Rows(intIndex).Cells("ColTempAmostra").Value, 0)
                dblBrix = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("colBrix").Value), dgLog.Rows(intIndex).Cells("colBrix").Value, 0)
                dblBrixON = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("colBrix_ON").Value), dgLog.Rows(intIndex).Cells("colBrix_ON").Value, 0)
                dblPol = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("colPol").Value), dgLog.Rows(intIndex).Cells("colPol").Value, 0)
                dblNivel = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("ColNivel").Value), dgLog.Rows(intIndex).Cells("ColNivel").Value, 0)
                dblPureza = IIf(IsNumeric(dgLog.Rows(intIndex).Cells("colPureza").Value), dgLog.Rows(intIndex).Cells("colPureza").Value, 0)

                '
                'Salva os dados no DB
                strSQL1 = "SELECT * FROM [" & strNomeEqui & "_Log] WHERE [Index] = " & intIndexLog & "  ; "
                ' One recordset is opened and closed per row. A row whose Index has no matching
                ' record is skipped without error.
                Dim rs1 As DAO.Recordset = db.OpenRecordset(strSQL1)
                '
                If Not rs1.EOF Then
                    'realiza a edição do primeiro registro
                    rs1.Edit()
                    rs1.Fields("Selecionado").Value = blnSELECT
                    rs1.Fields("TAG").Value = strTAG
                    rs1.Fields("Evento").Value = strEvento
                    ' Every number is rounded to three decimals, so 0.12345 is stored as 0.123.
                    ' Math.Round uses banker's rounding on exact halves.
                    rs1.Fields("DEFA").Value = Math.Round(dblDefa, 3)
                    rs1.Fields("ATEN").Value = Math.Round(dblAten, 3)
                    rs1.Fields("POTE").Value = Math.Round(dblPote, 3)
                    rs1.Fields("FREQ").Value = Math.Round(dblFreq, 3)
                    rs1.Fields("TAMO").Value = Math.Round(dblTempAmostra, 3)
                    rs1.Fields("Brix").Value = Math.Round(dblBrix, 3)
                    rs1.Fields("Brix_ON").Value = Math.Round(dblBrixON, 3)
                    rs1.Fields("Pol").Value = Math.Round(dblPol, 3)
                    rs1.Fields("Nivel").Value = Math.Round(dblNivel, 3)
                    rs1.Fields("Pureza").Value = Math.Round(dblPureza, 3)
                    '
                    rs1.Update(1, False)
                End If
                '
                rs1.Close()
            Next
            '
            db.Close()
            ' Reloading also rewrites txtFilePath and rebuilds every row from the file, which
            ' drops any unsaved grid state.
            Call Sub_ShowDataGridLog()
        End If
        '
    End Sub

    ''' <summary>
    ''' Função quando uma celula do datagrid é alterada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgLog_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgLog.CellMouseUp
    End Sub

    ''' <summary>
    ''' Função quando uma celula do datagrid é alterada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgLog_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellValueChanged
        '
        'Se clicou no cabeçalho da tabela
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            'se mudar nome do arquivo LOG
            If e.ColumnIndex <> 1 Then
                ' Only columns 6 to 9 (DEFA_COMP, ATEN, ATEN_COMP, TAMO) are validated and passed
                ' on; the earlier tests drop the header row (-1) and column 0. Of these, only
                ' column 7 has a case in SubLogAtualizarValorIndex. For 6, 8 and 9 the record is
                ' saved without a field change.
                If e.ColumnIndex >= 6 And e.ColumnIndex <= 9 Then
                    Me.dgLog.Refresh()
                    '
                    If IsNumeric(Me.dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                        ' A non-numeric entry is reported, replaced by 0 and selected, so the user
                        ' sees which cell was reset, and nothing is written to the file.
                        MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical)
                        dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                        dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                        Exit Sub
                    End If
                    'Compare values with maximum and minimum ranges.
                    Dim snglValue As Single = Me.dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                    ' Single holds the converted value for the range test and is written back to
                    ' the cell before saving.
                    Dim snglMinValue, snglMaxValue As Single
                    '
                    snglMinValue = -30000
                    ' The accepted range is -30000 to 30000 inclusive. For example, 30000 passes
                    ' and 30000.5 is reset to 0 with the out-of-range message.
                    snglMaxValue = 30000
                    '
                    If snglValue > snglMaxValue Or snglValue < snglMinValue Then
                        MsgBox(GetStrings(526 + gintLanguage) & dgLog.Rows(e.RowIndex).Cells(0).Value, MsgBoxStyle.Critical)
                        dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                        Exit Sub
                    End If
                    '
                    dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = snglValue
                    ' Only a value that passed both the numeric check and the range check reaches
                    ' the file.
                    Call SubLogAtualizarValorIndex(e.RowIndex, e.ColumnIndex)
                End If
            End If
        End If
        '
    End Sub

    ''' <summary>
    ''' Botão para exportar arquivos de LOG no formato HTML
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportar.Click
        '
        Dim dbDadosLog As DAO.Database
        ' Exports the equipment's whole _Log table from the open file through a Jet SELECT ...
        ' INTO. The filter chosen in the dialog picks Excel (index 1) or HTML (index 2).
        Dim FileToExport As String = ""
        Dim NomeArquivo As String = ""
        Dim strFileName As String = ""
        Dim strFilePathToExport As String = ""
        Dim intPostion As Integer = 0
        '
        Dim FD As New SaveFileDialog
        '
        Try
            'Se existir arquivos de registros de LOG
            If gstrFilePathLOG.Length > 0 Then
                FD.InitialDirectory = gstrAppPath & "Working"

                FD.Filter = "MS Excel(*.xls)|*.xls|(*.HTML)|*.HTML"
                FD.Title = GetStrings(527 + gintLanguage)
                '
                If FD.ShowDialog(Me) = DialogResult.OK Then
                    '
                    strFilePathToExport = FD.FileName
                    '
                    If gstrFilePathLOG.Length > 0 Then
                        dbDadosLog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG.Trim)
                        '
                        FileToExport = strFilePathToExport
                        '
                        NomeArquivo = Dir(FileToExport)
                        '
                        Dim MyArray() As String = strFilePathToExport.Split("\")
                        ' Dir returns the bare file name when the target exists, and the last
                        ' segment of the path split on backslashes is that same name. A match
                        ' therefore means the file is already there, and it is deleted so the
                        ' export writes a fresh file.
                        intPostion = MyArray.GetUpperBound(0)
                        strFileName = MyArray(intPostion)
                        '
                        If StrComp(NomeArquivo, strFileName, 1) = 0 Then
                            Kill(FileToExport)
                        End If
                        '
                        Dim strSQLExport As String = ""
                        Dim intI As Integer = 0
                        Dim intEquiID As Integer = 0
                        Dim strNomeEqui As String = ""
                        Dim strTableName As String = ""
                        '
                        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
                        '
                        For intI = 0 To dbDadosLog.TableDefs.Count - 1
                            ' The table name is matched without regard to case (compare mode 1),
                            ' and the spelling stored in the file is the one used in the SQL.
                            If StrComp(dbDadosLog.TableDefs.Item(intI).Name, strNomeEqui & "_Log", 1) = 0 Then
                                strTableName = dbDadosLog.TableDefs.Item(intI).Name
                                Exit For
                            End If
                        Next
                        '
                        If strTableName.Length = 0 Then
                            ' Without the table, the file is closed and nothing is exported.
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            dbDadosLog.Close()
                            Exit Sub
                        End If
                        '
                        Dim fi As FileInfo = My.Computer.FileSystem.GetFileInfo(FileToExport)
                        Dim strFilePath As String = fi.DirectoryName
                        Dim strFileName1 As String = fi.Name
                        Dim strExtension As String = fi.Extension
                        '
                        Select Case FD.FilterIndex
                            Case 1
                                ' The Excel export writes the table to a sheet named Sheet1 in the
                                ' chosen workbook file.
                                strSQLExport = "SELECT * INTO [Excel 8.0;Database=" & FileToExport & "].[Sheet1] " & _
                                              "FROM [" & strTableName & "] ;"
                            Case 2
                                ' The HTML export gives the directory as the database and the file
                                ' name as the table name, which is how the HTML Export driver
                                ' places its output file.
                                strSQLExport = "SELECT * INTO [HTML Export;Database=" & strFilePath & "]." & strFileName1 & " " & _
                                              "FROM [" & strTableName & "] ;"
                        End Select
                        '
                        dbDadosLog.Execute(strSQLExport)
                        MsgBox(GetStrings(118 + gintLanguage), MsgBoxStyle.Information)
                        dbDadosLog.Close()
                    End If
                    '
                End If
            End If

        Catch Exception As Exception
            '
            Select Case FD.FilterIndex
                ' The error message depends only on the filter that was chosen in the dialog.
                Case 1
                    MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)
                Case 2
                    MsgBox(GetStrings(528 + gintLanguage), MsgBoxStyle.Information)
            End Select
        End Try
    End Sub

    ''' <summary>
    ''' Função para abrir um arquivo existente
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdExistente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExistente.Click
        '
        Dim blnCriaCampo As Boolean = False
        ' Opens an existing log. It checks that the file holds the equipment's _Log table, adds
        ' any of ten fields the file lacks, and fills nulls in four of them. It then makes the
        ' file the current log and reloads the grid and the compensation controls.
        Dim strFileName As String
        Dim intIndex As Integer = 0
        Dim strSQL As String = ""
        Dim dbOpen As Object
        Dim FD As New OpenFileDialog()
        '
        Try
            FD.InitialDirectory = gstrAppPath & "Working"
            FD.Filter = "Files (*.log)|*.log"
            FD.FilterIndex = 2
            FD.RestoreDirectory = True
            FD.Title = GetStrings(529 + gintLanguage)
            '
            If FD.ShowDialog(Me) = DialogResult.OK Then
                '
                Dim strFilePath As String = FD.FileName
                strFileName = strFilePath
                dbOpen = DAODBEngine_definst.OpenDatabase(strFileName)
                'caso seja desconhecido o arquivo, SAI
                Dim intTotalCampos As Integer = 0
                '
                'verifica se o campo Logger existe, ou seja, é um arquivo válido
                Dim intEquiID As Integer = 0
                Dim strNomeEqui As String = ""
                Dim strTableName As String = ""
                '
                Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
                '
                If intEquiID = 38 Or intEquiID = 36 _
                Or intEquiID = 39 Or intEquiID = 37 _
                Or intEquiID = 41 Or intEquiID = 42 Then
                    '
                    strTableName = ""
                    ' The table check runs only for equipment IDs 36, 37, 38, 39, 41 and 42. Any
                    ' other ID skips it and goes straight to the field step.
                    For intIndex = 0 To dbOpen.TableDefs.Count - 1
                        If StrComp(dbOpen.TableDefs(intIndex).Name, strNomeEqui & "_Log", 1) = 0 Then
                            strTableName = dbOpen.TableDefs(intIndex).Name
                            Exit For
                        End If
                    Next
                    '
                    If strTableName.Length = 0 Then
                        ' The file is closed and gstrFilePathLOG is left as it was, so the
                        ' previously open log stays current.
                        MsgBox("O arquivo não pode ser aberto! Possíveis causas: Arquivo não pertence ao equipamento selecionado ou arquivo danificado.", MsgBoxStyle.Exclamation)
                        dbOpen.Close()
                        Exit Sub
                    End If
                End If
                '
                'ADICIONA OS CAMPOS NO BANCO CASO NÂO TENHA
                For intIndex = 1 To 10
                    '
                    Dim strRecurso As String = ""
                    Dim intTamanho As Integer = 0
                    Dim vDefaultvalue As Object = 0
                    '
                    If intIndex = 1 Then
                        strRecurso = "Selecionado"
                        intTamanho = 1
                        vDefaultvalue = True
                    ElseIf intIndex = 2 Then
                        strRecurso = "BRIX_ON"
                        intTamanho = 7
                        vDefaultvalue = 0
                    ElseIf intIndex = 3 Then
                        strRecurso = "Nivel"
                        intTamanho = 7
                        vDefaultvalue = 0
                    ElseIf intIndex = 4 Then
                        strRecurso = "Pureza"
                        intTamanho = 7
                        vDefaultvalue = 0
                    ElseIf intIndex = 5 Then
                        ' Step 5 names BRIX_ON again. By then step 2 has added it if it was
                        ' missing, so the existence test finds it and nothing is added.
                        strRecurso = "BRIX_ON"
                        intTamanho = 7
                        vDefaultvalue = 0
                    ElseIf intIndex = 6 Then
                        strRecurso = "DEFA_COMP"
                        intTamanho = 7
                        vDefaultvalue = 0
                    ElseIf intIndex = 7 Then
                        strRecurso = "ATEN_COMP"
                        intTamanho = 7
                        vDefaultvalue = 0
                    ElseIf intIndex = 8 Then
                        strRecurso = "TAMO_COMP"
                        intTamanho = 7
                        vDefaultvalue = 0
                    ElseIf intIndex = 9 Then
                        strRecurso = "COEF_TEMP"
                        intTamanho = 7
                        vDefaultvalue = 0
                    ElseIf intIndex = 10 Then
                        strRecurso = "HabTempComp"
                        intTamanho = 1
                        vDefaultvalue = False
                    End If
                    '
                    ' Once any field has been added, blnCriaCampo stays True for the update below.
                    If Not (MOD_FunBool_CampoExistente(dbOpen, strNomeEqui & "_Log", strRecurso)) Then
                        ' Each field missing from the table is added with the intTamanho chosen
                        ' above. Fields that already exist are left untouched.
                        Call Mod_SubAdicionaCampo(dbOpen, strNomeEqui & "_Log", strRecurso, intTamanho, 2, False, False, False)
                        blnCriaCampo = True
                    End If
                Next
                '
                'atualiza dados no banco
                If blnCriaCampo = True Then
                    ' When any field had to be added, existing rows get the default values in the
                    ' fields that are empty; the values they have are kept.
                    Dim newdb1 As DAO.Recordset
                    '
                    strSQL = "SELECT * FROM [" & strNomeEqui & "_Log]  ORDER BY [Index] ASC  ; "
                    ' Dynaset mode lets each record be edited in place while the table is walked
                    ' in Index order.
                    newdb1 = dbOpen.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If Not newdb1.EOF Then
                        While Not newdb1.EOF
                            newdb1.Edit()
                            If IsDBNull(newdb1.Fields("Selecionado").Value) Then newdb1.Fields("Selecionado").Value = True
                            If IsDBNull(newdb1.Fields("Nivel").Value) Then newdb1.Fields("Nivel").Value = 0
                            If IsDBNull(newdb1.Fields("Pureza").Value) Then newdb1.Fields("Pureza").Value = 0
                            If IsDBNull(newdb1.Fields("BRIX_ON").Value) Then newdb1.Fields("BRIX_ON").Value = 0
                            newdb1.Update(1, False)
                            '
                            'proximo registro
                            newdb1.MoveNext()
                        End While
                    End If
                    newdb1.Close()
                End If
                '
                gstrFilePathLOG = strFilePath
                ' The path is stored before reloading because Sub_ShowDataGridLog and
                ' Sub_ShowTempCoefTemp both read gstrFilePathLOG rather than the local path.
                Call Sub_ShowDataGridLog()
                '
                'ATUALIZA DADOS DE TEMPERATURA DE COMPENSAÇÃO
                Call Sub_ShowTempCoefTemp()
                '
            End If
            '
        Catch Exception As Exception
            ' A failure anywhere, including picking a file that is not a database, shows string
            ' 269. The previous log stays current unless the path had already been replaced.
            MsgBox(Mod_General.GetStrings(269 + Mod_General.gintLanguage), MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Função para inserir um novo registro no arquivo de LOG
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLog.Click
        '
        Dim intEquiID As Integer = 0
        ' Appends one record to the open log with the current live values. Six mnemonics are read
        ' from the equipment's _Modbus table. A new row is then added with the next Index, the
        ' current time, and a TAG of "P" followed by that Index.
        Dim strNomeEqui As String = ""
        Dim strKeyName As String = ""
        Dim intI As Integer = 0
        Dim blnMudaProgressBar As Boolean = True
        '
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
        '
        Try
            '
            'Se existir arquivos de registros de LOG
            If Me.txtFilePath.Text.Length = 0 Then
                MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            '
            Dim db As DAO.Database = DAODBEngine_definst.OpenDatabase(Me.txtFilePath.Text)                '
            Dim DBaux As DAO.Recordset
            '
            Dim dblDEFA As Double = 0.0
            Dim dblATEN As Double = 0.0
            Dim dblPOTE As Double = 0.0
            Dim dblFREQ As Double = 0.0
            Dim dblTAMO As Double = 0.0
            Dim dblBRIX As Double = 0.0
            Dim intTotalIndex As Integer = 0
            Dim strSQL As String = ""
            Dim rs As DAO.Recordset

            'ATUALIZAÇÃO DAS VARIAVEIS
            For intI = 0 To 5
                ' intI chooses the mnemonic here and, below, the variable that receives its Valor.
                ' A mnemonic missing from the table leaves its variable at 0.
                Select Case intI
                    Case 0
                        strKeyName = "DEFA"
                    Case 1
                        strKeyName = "ATEN"
                    Case 2
                        strKeyName = "POTE"
                    Case 3
                        strKeyName = "TAMO"
                    Case 4
                        strKeyName = "FREQ"
                    Case 5
                        strKeyName = "BRIX"
                End Select
                '
                'atuadas variaveis
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico =  '" & strKeyName & "'  ; "
                ' Each mnemonic is looked up in the working database gdbTrab, not in the log file
                ' opened above.
                DBaux = gdbTrab.OpenRecordset(strSQL)
                Dim dblValor As Double = 0.0
                '
                If Not DBaux.EOF Then
                    dblValor = DBaux.Fields("Valor").Value

                    Select Case intI
                        Case 0
                            dblDEFA = dblValor
                        Case 1
                            dblATEN = dblValor
                        Case 2
                            dblPOTE = dblValor
                        Case 3
                            dblTAMO = dblValor
                        Case 4
                            dblFREQ = dblValor
                        Case 5
                            dblBRIX = dblValor
                    End Select

                End If

                DBaux.Close()
            Next
            '
            '
            intTotalIndex = 0
            ' Sorting by Index descending puts the largest Index first, so the new Index is that
            ' value plus 1. Example: with Index 0 to 7 stored, the new record gets Index 8 and TAG
            ' P8. An empty table takes the Else branch and gets Index 0 and TAG P0.
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] DESC  ; "
            rs = db.OpenRecordset(strSQL)
            '
            If Not rs.EOF Then
                '
                rs.MoveFirst()
                intTotalIndex = rs.Fields("Index").Value + 1
                rs.AddNew()
                rs.Fields("Selecionado").Value = True
                rs.Fields("Index").Value = intTotalIndex
                rs.Fields("Date_Time").Value = System.DateTime.Now()
                rs.Fields("date_Time_Text").Value = System.DateTime.Now().ToString()
                rs.Fields("TAG").Value = "P" & intTotalIndex
                'valores a serem inseridos
                rs.Fields("DEFA").Value = dblDEFA
                rs.Fields("ATEN").Value = dblATEN
                rs.Fields("POTE").Value = dblPOTE
                rs.Fields("TAMO").Value = dblTAMO
                rs.Fields("FREQ").Value = dblFREQ
                ' The live BRIX value is written into BRIX_ON. The BRIX, Pol, Nivel and Pureza
                ' fields of the new record are not set here.
                rs.Fields("BRIX_ON").Value = dblBRIX

                rs.Update(1, False)
            Else
                ' temporariamente ajusta para poder calibrar
                intTotalIndex = 0
                rs.AddNew()
                rs.Fields("Selecionado").Value = True
                rs.Fields("Index").Value = intTotalIndex
                rs.Fields("Date_Time").Value = System.DateTime.Now()
                rs.Fields("date_Time_Text").Value = System.DateTime.Now().ToString()
                rs.Fields("TAG").Value = "P" & intTotalIndex
                '
                rs.Fields("DEFA").Value = dblDEFA
                rs.Fields("ATEN").Value = dblATEN
                rs.Fields("POTE").Value = dblPOTE
                rs.Fields("TAMO").Value = dblTAMO
                rs.Fields("FREQ").Value = dblFREQ
                rs.Fields("BRIX_ON").Value = dblBRIX
                '
                rs.Update(1, False)
            End If
            '
            rs.Close()
            db.Close()
            ' The grid is rebuilt, so the new row appears last in Index order.
            Call Sub_ShowDataGridLog()
            '
        Catch Exception As Exception
            ' The message depends on gstrFilePathLOG. With a path set, the text of the raised
            ' error is shown.
            If gstrFilePathLOG.Length = 0 Then
                MsgBox("Não existe arquivo associado.", MsgBoxStyle.Critical)
            Else
                MsgBox(Err.Description, MsgBoxStyle.Critical)
            End If
        End Try
    End Sub

    Private Sub cmdGraficoRSxT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intPosicaoFile As Integer = 0
        Dim intIndex As Integer = 0
        Dim strFilenames(0) As String
        Dim CountSelectedLog As Integer = 0
        '
        'Se existir arquivos de registros de LOG
        If gstrFilePathLOG.Length > 0 Then
        End If

    End Sub

    Private Sub cmdGraficoXSxT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '
    End Sub

    Private Sub cmdGraficoBrixXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '
        Dim intIndex As Integer = 0
        Dim strFilenames(0) As String
        Dim CountSelectedLog As Integer = 0
        '
        'Se existir arquivos de registros de LOG
        If gstrFilePathLOG.Length > 0 Then
            '
        End If
    End Sub

    Private Sub dgLog_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellContentClick

    End Sub
#End Region

#Region "Menu de contexto"

    ''' <summary>
    ''' Shows or hides the delete item of the grid's context menu, looked up by its key
    ''' MnuApagarReg.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuApagaReg(ByVal pblnControl As Boolean)
        '
        Dim childMenu As ToolStripItem = MnuWMT305_DataLog.Items("MnuApagarReg")
        '
        'Desabilita a opção para Menu Apagar registros
        childMenu.Visible = pblnControl
        '
    End Sub

    ''' <summary>
    ''' Shows or hides the reference-temperature item, looked up by key. Both dgLog_MouseClick and
    ''' chkHabCompTemp_CheckedChanged tie it to the checkbox state.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuTempComp(ByVal pblnControl As Boolean)
        '
        Dim childMenu As ToolStripItem = MnuWMT305_DataLog.Items("MnuTempRef")
        '
        childMenu.Visible = pblnControl
        '
    End Sub

    Private Sub MnuApagarReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuApagarReg.Click
        ' This is the stored Index shown in the current row (colIndex), whatever the grid's sort
        ' order. The delete below uses it directly.
        Dim intRow As Integer = If(dgLog.CurrentRow Is Nothing, dgLog.CurrentCellAddress.Y, CInt(dgLog.CurrentRow.Cells("colIndex").Value))
        Dim intCol As Integer = dgLog.CurrentCellAddress.X
        Dim blnHabTempComp As Boolean = False
        '
        Dim intEquiID As Integer = 0
        Dim strNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
        '
        If MsgBox("você tem certeza que quer apagar o registro nº " & intRow, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If
        '
        'CONTINUA CASO TENHA ARQUIVO EM USO
        If gstrFilePathLOG.Length > 0 Then
            '
            'limpa todas as linhas do grid
            dgLog.Rows.Clear()
            '
            'abre o banco de dados ativo
            Dim db As DAO.Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
            '
            Call db.Execute("DELETE * FROM [" & strNomeEqui & "_Log] WHERE [Index] = " & intRow & "; ")
            ' Deleting a record and shifting every later Index down by one keeps the numbering
            ' contiguous. Removing 3 from 0..5 leaves 0..4, with the old 4 and 5 becoming 3 and 4.
            Call db.Execute("UPDATE [" & strNomeEqui & "_Log] SET [Index] = [Index] - 1 WHERE [Index] > " & intRow & "; ")
            '
            db.Close()
            ' The grid was cleared before the database work and is refilled here, so it shows the
            ' renumbered Index values.
            Call Sub_ShowDataGridLog()
        End If
        '
    End Sub

    Private Sub dgLog_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseMove
        '
    End Sub

    Private Sub dgLog_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseClick
        'quando click o botão direito do mouse
        If e.Button = MouseButtons.Right Then
            ' A right click prepares the menu before attaching it. Delete is always offered, and
            ' the temperature item only while compensation is enabled.
            Call Sub_HabilitaDesabilitaMenuApagaReg(True)
            Call Sub_HabilitaDesabilitaMenuTempComp(chkHabCompTemp.Checked)
            dgLog.ContextMenuStrip = Me.MnuWMT305_DataLog
        End If
        '
    End Sub

    Private Sub cmbTransfLinDEF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransfLinDEF.Click
        Dim blnTempCompHab As Boolean = False

        If Me.txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '
        blnTempCompHab = chkHabCompTemp.Checked

        ' With compensation enabled, DEFA_COMP is transferred, and only a True result saves the
        ' coefficient and reference temperature through Sub_AtualizaTabelaTempComp. Otherwise raw
        ' DEFA is transferred and nothing else is saved.
        If blnTempCompHab Then
            'REALIZA A TRANSFERECIA DE DADOS COM COMPENSAÇÃO DE TEMPERATURA
            If funbln_TransferirLinDefasagemTempComp() = True Then
                'ATUALIZA DADOS NA TABELA
                Call Sub_AtualizaTabelaTempComp()
            End If
        Else
            'REALIZA A TRANSFERECIA DE DADOS SEM COMPENSAÇÃO DE TEMPERATURA
            Call sub_TransferirLinDefasagem()
        End If

    End Sub

    ''' <summary>
    ''' Copies DEFA and BRIX from every selected record into numbered regression entries, numbering
    ''' the selected records 1, 2, 3 and so on in Index order. It then writes 0 to every remaining
    ''' number up to 50, so entries left by an earlier, longer transfer are cleared.
    ''' </summary>
    Private Sub sub_TransferirLinDefasagem()
        '
        Try
            'nome do arquivo modbus
            Dim strEquiModbusLin As String = ""
            Dim strEquiModbusBrixLin As String = ""
            Dim strRF As String = ""
            Dim strModbusLinVarZERO As String = ""
            Dim strModbusLinVar01 As String = ""
            Dim strModbusBRIXLinVarZERO As String = ""
            Dim strModbusBRIXLinVar01 As String = ""
            Dim intIndex As Integer = 0
            Dim intEquiId As Integer = 0
            Dim strEquiName As String = ""
            '
            Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiId, strEquiName)
            ' fbytSelectRF is read right after this modal dialog closes, to pick the set of entry
            ' names.
            frmWMT305_PopUp_RF.ShowDialog()

            ' Numbers below 10 use the prefix ending in 0, so each name carries two digits. RF1
            ' entry 3 is DEFV03 and entry 12 is DEFV12; for RF2 they are DEFVRF2_03 and
            ' DEFVRF2_12. The BRIXDEF names follow the same rule.
            If fbytSelectRF = 1 Then
                strRF = "RF1"
                strModbusLinVarZERO = "DEFV0"
                strModbusLinVar01 = "DEFV"
                strModbusBRIXLinVarZERO = "BRIXDEF0"
                strModbusBRIXLinVar01 = "BRIXDEF"
            ElseIf fbytSelectRF = 2 Then
                strRF = "RF2"
                strModbusLinVarZERO = "DEFVRF2_0"
                strModbusLinVar01 = "DEFVRF2_"
                strModbusBRIXLinVarZERO = "BRIXDEFRF2_0"
                strModbusBRIXLinVar01 = "BRIXDEFRF2_"
            End If


            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de regressão da curva: " & strRF & ". Os dados de regressão Defasagem existentes serão substituídos. Deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
            '
            'se existe arquivo de log associado
            Dim dbLOG As DAO.Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
            'serve para coletar informações dos dados
            Dim strSQL As String = "SELECT * FROM [" & strEquiName & "_Log] WHERE Selecionado = -1 ORDER BY [Index] ASC  ; "
            ' Selecionado = -1 is the Jet value for True, so only selected records come back; the
            ' loop tests the field again.
            Dim rs As DAO.Recordset = dbLOG.OpenRecordset(strSQL)
            '
            If Not rs.EOF Then
                While Not rs.EOF
                    '
                    ' Varre todas os registros
                    If rs.Fields("Selecionado").Value = True Then
                        '
                        intIndex = intIndex + 1
                        'atualiza DEFA(x) Modbus
                        If intIndex < 10 Then
                            strEquiModbusLin = strModbusLinVarZERO & intIndex
                        Else
                            strEquiModbusLin = strModbusLinVar01 & intIndex
                        End If

                        Dim value As Single = 0.0
                        '
                        If IsDBNull(rs.Fields("DEFA").Value) Then
                            value = 0.0
                        Else
                            ' A null DEFA or BRIX is sent as 0. The entry number has already
                            ' advanced, so a record with missing data still takes its place in the
                            ' sequence.
                            value = rs.Fields("DEFA").Value
                        End If
                        '
                        Call MDBFunInt_UpdateConfigWMT305(strEquiModbusLin, value)
                        'atualiza BRIXDEF(x) Modbus
                        If intIndex < 10 Then
                            strEquiModbusBrixLin = strModbusBRIXLinVarZERO & intIndex
                        Else
                            strEquiModbusBrixLin = strModbusBRIXLinVar01 & intIndex
                        End If

                        '
                        If IsDBNull(rs.Fields("BRIX").Value) Then
                            value = 0.0
                        Else
                            value = rs.Fields("BRIX").Value
                        End If

                        '
                        Call MDBFunInt_UpdateConfigWMT305(strEquiModbusBrixLin, value)
                    End If
                    '
                    rs.MoveNext()
                End While
            End If
            '
            rs.Close()
            '
            'atualiza demais variaveis
            intIndex = intIndex + 1

            ' The loop starts one past the last written entry. Example: with 4 selected records,
            ' entries 1 to 4 hold data and 5 to 50 are set to 0; with none selected, 1 to 50 are
            ' all zeroed.
            For intI As Integer = intIndex To 50
                '
                'atualiza DEFA(x) Modbus
                If intI < 10 Then
                    strEquiModbusLin = strModbusLinVarZERO & intI
                Else
                    strEquiModbusLin = strModbusLinVar01 & intI
                End If

                Call MDBFunInt_UpdateConfigWMT305(strEquiModbusLin, 0)
                'atualiza BRIXDEF(x) Modbus
                If intI < 10 Then
                    strEquiModbusBrixLin = strModbusBRIXLinVarZERO & intI
                Else
                    strEquiModbusBrixLin = strModbusBRIXLinVar01 & intI
                End If
                '
                Call MDBFunInt_UpdateConfigWMT305(strEquiModbusBrixLin, 0)
            Next
            '
            If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                '
                If fbytSelectRF = 1 Then
                    ' An open frmWMT305_Config is refreshed, so its grid for the chosen curve
                    ' shows the new entries.
                    frmWMT305_Config.Sub_PopulateGridLin()
                ElseIf fbytSelectRF = 2 Then
                    frmWMT305_Config.Sub_PopulateGridLin_RF2()
                End If
            End If
            '
        Catch Exception As Exception
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
        End Try
        '
    End Sub

    ''' <summary>
    ''' Does the same transfer as sub_TransferirLinDefasagem but reads DEFA_COMP instead of DEFA,
    ''' and clears up to 50 entries for RF1 or 25 for RF2. It returns True when the transfer ran and
    ''' False when the user declines or an exception is caught. The caller saves the compensation
    ''' table only on True.
    ''' </summary>
    Private Function funbln_TransferirLinDefasagemTempComp() As Boolean
        '
        Try
            '
            funbln_TransferirLinDefasagemTempComp = True
            'nome do arquivo modbus
            Dim strEquiModbusLin As String = ""
            Dim strEquiModbusBrixLin As String = ""
            Dim strRF As String = ""
            Dim strModbusLinVarZERO As String = ""
            Dim strModbusLinVar01 As String = ""
            Dim strModbusBRIXLinVarZERO As String = ""
            Dim strModbusBRIXLinVar01 As String = ""
            Dim intIndex As Integer = 0
            Dim intI As Integer = 0
            Dim intEquiId As Integer = 0
            Dim strEquiName As String = ""
            Dim blnCTRL_COMP As Boolean = False
            Dim intTotalMaxIndex As Integer = 0
            '
            Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiId, strEquiName)
            '
            frmWMT305_PopUp_RF.ShowDialog()
            '
            If fbytSelectRF = 1 Then
                strRF = "RF1"
                strModbusLinVarZERO = "DEFV0"
                strModbusLinVar01 = "DEFV"
                strModbusBRIXLinVarZERO = "BRIXDEF0"
                strModbusBRIXLinVar01 = "BRIXDEF"
                intTotalMaxIndex = 50
            ElseIf fbytSelectRF = 2 Then
                strRF = "RF2"
                strModbusLinVarZERO = "DEFVRF2_0"
                strModbusLinVar01 = "DEFVRF2_"
                strModbusBRIXLinVarZERO = "BRIXDEFRF2_0"
                strModbusBRIXLinVar01 = "BRIXDEFRF2_"
                intTotalMaxIndex = 25
            End If
            '
            'MSGBOX 
            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de regressão da curva: " & strRF & ". Os dados de regressão Defasagem existentes serão substituídos. Deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Return False
            End If
            '
            'se existe arquivo de log associado
            Dim dbLOG As DAO.Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
            'serve para coletar informações dos dados
            Dim strSQL As String = "SELECT * FROM [" & strEquiName & "_Log] WHERE Selecionado = -1 ORDER BY [Index] ASC  ; "
            Dim rs As DAO.Recordset = dbLOG.OpenRecordset(strSQL)
            '
            If Not rs.EOF Then
                While Not rs.EOF
                    '
                    ' Varre todas os registros
                    If rs.Fields("Selecionado").Value = True Then
                        '
                        intIndex = intIndex + 1
                        'atualiza DEFA(x) Modbus
                        If intIndex < 10 Then
                            strEquiModbusLin = strModbusLinVarZERO & intIndex
                        Else
                            strEquiModbusLin = strModbusLinVar01 & intIndex
                        End If
                        '
                        Dim value As Single = 0.0
                        '
                        If IsDBNull(rs.Fields("DEFA_COMP").Value) Then
                            value = 0.0
                        Else
                            value = rs.Fields("DEFA_COMP").Value
                        End If
                        '
                        Call MDBFunInt_UpdateConfigWMT305(strEquiModbusLin, value)
                        'atualiza BRIXDEF(x) Modbus
                        If intIndex < 10 Then
                            strEquiModbusBrixLin = strModbusBRIXLinVarZERO & intIndex
                        Else
                            strEquiModbusBrixLin = strModbusBRIXLinVar01 & intIndex
                        End If

                        '
                        If IsDBNull(rs.Fields("BRIX").Value) Then
                            value = 0.0
                        Else
                            value = rs.Fields("BRIX").Value
                        End If

                        '
                        Call MDBFunInt_UpdateConfigWMT305(strEquiModbusBrixLin, value)
                    End If
                    '
                    rs.MoveNext()
                End While
            End If
            '
            rs.Close()
            '
            'atualiza demais variaveis
            intIndex = intIndex + 1

            ' Example of the limit: for RF2 with 30 selected records, entries 1 to 30 are written,
            ' and the clearing loop from 31 to 25 runs zero times.
            For intI = intIndex To intTotalMaxIndex
                '
                'atualiza DEFA(x) Modbus
                If intI < 10 Then
                    strEquiModbusLin = strModbusLinVarZERO & intI
                Else
                    strEquiModbusLin = strModbusLinVar01 & intI
                End If

                Call MDBFunInt_UpdateConfigWMT305(strEquiModbusLin, 0)
                'atualiza BRIXDEF(x) Modbus
                If intI < 10 Then
                    strEquiModbusBrixLin = strModbusBRIXLinVarZERO & intI
                Else
                    strEquiModbusBrixLin = strModbusBRIXLinVar01 & intI
                End If

                Call MDBFunInt_UpdateConfigWMT305(strEquiModbusBrixLin, 0)
            Next

            If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                '
                If fbytSelectRF = 1 Then
                    frmWMT305_Config.Sub_PopulateGridLin()
                ElseIf fbytSelectRF = 2 Then
                    frmWMT305_Config.Sub_PopulateGridLin_RF2()
                End If
            End If
            '
        Catch Exception As Exception
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
            Return False
        End Try
        '
    End Function

    ''' <summary>
    ''' Same split as the DEFA button: the compensated ATEN transfer followed by saving the settings
    ''' only on True, or the raw ATEN transfer when compensation is off.
    ''' </summary>
    Private Sub cmbTransfLinATEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransfLinATEN.Click
        Dim blnTempCompHab As Boolean = False
        '
        If Me.txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '
        blnTempCompHab = chkHabCompTemp.Checked
        '
        If blnTempCompHab Then
            'REALIZA A TRANSFERECIA DE DADOS COM COMPENSAÇÃO DE TEMPERATURA
            If funbln_TransferirLinAtenuacaoTempComp() = True Then
                'ATUALIZA DADOS NA TABELA
                Call Sub_AtualizaTabelaTempComp()
            End If
        Else
            'REALIZA A TRANSFERECIA DE DADOS SEM COMPENSAÇÃO DE TEMPERATURA
            Call sub_TransferirLinAtenuacao()
        End If

    End Sub

    ''' <summary>
    ''' ATEN counterpart of funbln_TransferirLinDefasagemTempComp. It copies ATEN_COMP and Brix of
    ''' the selected records into ATENV and BRIXATEN entries, clears the rest up to 50 (RF1) or 25
    ''' (RF2), and returns False on decline or error.
    ''' </summary>
    Private Function funbln_TransferirLinAtenuacaoTempComp() As Boolean
        '
        Try
            '
            funbln_TransferirLinAtenuacaoTempComp = True
            'nome do arquivo modbus
            Dim strEquiModbusATEN As String = ""
            Dim strEquiModbusBrixATEN As String = ""
            Dim strRF As String = ""
            Dim strModbusATENVarZERO As String = ""
            Dim strModbusATENVar01 As String = ""
            Dim strModbusBRIXATENVarZERO As String = ""
            Dim strModbusBRIXATENVar01 As String = ""
            Dim intIndex As Integer = 0
            Dim intI As Integer = 0
            Dim intEquiId As Integer = 0
            Dim strEquiName As String = ""
            Dim blnCTRL_COMP As Boolean = False
            Dim intTotalMaxIndex As Integer = 0
            '
            Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiId, strEquiName)
            '
            frmWMT305_PopUp_RF.ShowDialog()
            '

            If fbytSelectRF = 1 Then
                strRF = "RF1"
                strModbusATENVarZERO = "ATENV0"
                strModbusATENVar01 = "ATENV"
                strModbusBRIXATENVarZERO = "BRIXATEN0"
                strModbusBRIXATENVar01 = "BRIXATEN"
                intTotalMaxIndex = 50
            ElseIf fbytSelectRF = 2 Then
                strRF = "RF2"
                strModbusATENVarZERO = "ATENVRF2_0"
                strModbusATENVar01 = "ATENVRF2_"
                strModbusBRIXATENVarZERO = "BRIXATENRF2_0"
                strModbusBRIXATENVar01 = "BRIXATENRF2_"
                intTotalMaxIndex = 25
            End If

            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de regressão " & strRF & ". Os dados de regressão Atenuação existentes serão substituídos. Deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Return False
            End If
            '
            'se existe arquivo de log associado
            Dim dbLOG As DAO.Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
            'serve para coletar informações dos dados
            Dim strSQL As String = "SELECT * FROM [" & strEquiName & "_Log] ORDER BY [Index] ASC  ; "
            ' Unlike the DEFA transfers, this query returns every record, and the selection is
            ' tested inside the loop. The rows transferred are the same selected set.
            Dim rs As DAO.Recordset = dbLOG.OpenRecordset(strSQL)
            '
            If Not rs.EOF Then
                While Not rs.EOF
                    '
                    ' Varre todas os registros
                    If rs.Fields("Selecionado").Value = True Then
                        '
                        intIndex = intIndex + 1
                        'atualiza ATEN(x) Modbus
                        If intIndex < 10 Then
                            ' Names follow the same two-digit rule: RF1 entry 7 is ATENV07, RF2
                            ' entry 11 is ATENVRF2_11, and the Brix names are built the same way.
                            strEquiModbusATEN = strModbusATENVarZERO & intIndex
                        Else
                            strEquiModbusATEN = strModbusATENVar01 & intIndex
                        End If
                        '
                        Dim value As Single = 0.0
                        '
                        If IsDBNull(rs.Fields("ATEN_COMP").Value) Then
                            value = 0.0
                        Else
                            value = rs.Fields("ATEN_COMP").Value
                        End If
                        '
                        Call MDBFunInt_UpdateConfigWMT305(strEquiModbusATEN, value)
                        '
                        'atualiza BRIXATEN(x) Modbus
                        If intIndex < 10 Then
                            strEquiModbusBrixATEN = strModbusBRIXATENVarZERO & intIndex
                        Else
                            strEquiModbusBrixATEN = strModbusBRIXATENVar01 & intIndex
                        End If
                        '
                        '
                        If IsDBNull(rs.Fields("Brix").Value) Then
                            value = 0.0
                        Else
                            value = rs.Fields("Brix").Value
                        End If
                        '
                        Call MDBFunInt_UpdateConfigWMT305(strEquiModbusBrixATEN, value)
                    End If
                    '
                    rs.MoveNext()
                End While
            End If
            '
            rs.Close()
            '
            'atualiza demais variaveis
            intIndex = intIndex + 1
            For intI = intIndex To intTotalMaxIndex
                '
                'atualiza ATEN(x) Modbus
                If intI < 10 Then
                    strEquiModbusATEN = strModbusATENVarZERO & intI
                Else
                    strEquiModbusATEN = strModbusATENVar01 & intI
                End If

                Call MDBFunInt_UpdateConfigWMT305(strEquiModbusATEN, 0)
                'atualiza BRIXATEN(x) Modbus
                If intI < 10 Then
                    strEquiModbusBrixATEN = strModbusBRIXATENVarZERO & intI
                Else
                    strEquiModbusBrixATEN = strModbusBRIXATENVar01 & intI
                End If
                '
                Call MDBFunInt_UpdateConfigWMT305(strEquiModbusBrixATEN, 0)
            Next
            '
            If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                '
                If fbytSelectRF = 1 Then
                    frmWMT305_Config.Sub_PopulateGridLin()
                ElseIf fbytSelectRF = 2 Then
                    frmWMT305_Config.Sub_PopulateGridLin_RF2()
                End If
            End If
        Catch Exception As Exception
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
            '
            Return False
        End Try
        '
    End Function

    ''' <summary>
    ''' Uncompensated ATEN transfer. Raw ATEN and Brix of the selected records go into the ATENV and
    ''' BRIXATEN entries of the chosen curve, and the remaining numbers up to 50 are set to 0 for
    ''' both RF1 and RF2.
    ''' </summary>
    Private Sub sub_TransferirLinAtenuacao()
        '
        Try
            'nome do arquivo modbus
            Dim strEquiModBus As String = ""
            Dim strEquiModBusBrix As String = ""
            Dim strRF As String = ""
            Dim strModbusATTNLinVarZERO As String = ""
            Dim strModbusATTNLinVar01 As String = ""
            Dim strModbusBRIXATTNLinVarZERO As String = ""
            Dim strModbusBRIXATTNLinVar01 As String = ""
            Dim intIndex As Integer = 0
            Dim intI As Integer = 0
            Dim intEquiId As Integer = 0
            Dim strEquiName As String = ""
            '
            Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiId, strEquiName)
            '
            frmWMT305_PopUp_RF.ShowDialog()
            '

            If fbytSelectRF = 1 Then
                strRF = "RF1"
                strModbusATTNLinVarZERO = "ATENV0"
                strModbusATTNLinVar01 = "ATENV"
                strModbusBRIXATTNLinVarZERO = "BRIXATEN0"
                strModbusBRIXATTNLinVar01 = "BRIXATEN"
            ElseIf fbytSelectRF = 2 Then
                strRF = "RF2"
                strModbusATTNLinVarZERO = "ATENVRF2_0"
                strModbusATTNLinVar01 = "ATENVRF2_"
                strModbusBRIXATTNLinVarZERO = "BRIXATENRF2_0"
                strModbusBRIXATTNLinVar01 = "BRIXATENRF2_"
            End If

            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de regressão " & strRF & ". Os dados de regressão Atenuação existentes serão substituídos. Deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
            '
            'se existe arquivo de log associado
            Dim dbLOG As DAO.Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
            'serve para coletar informações dos dados
            Dim strSQL As String = "SELECT * FROM [" & strEquiName & "_Log] ORDER BY [Index] ASC  ; "
            Dim rs As DAO.Recordset = dbLOG.OpenRecordset(strSQL)
            '
            If Not rs.EOF Then
                While Not rs.EOF
                    '
                    ' Varre todas os registros
                    If rs.Fields("Selecionado").Value = True Then
                        '
                        intIndex = intIndex + 1
                        'atualiza ATEN(x) Modbus
                        If intIndex < 10 Then
                            strEquiModBus = strModbusATTNLinVarZERO & intIndex
                        Else
                            strEquiModBus = strModbusATTNLinVar01 & intIndex
                        End If
                        '
                        Dim value As Single = 0.0
                        '
                        If IsDBNull(rs.Fields("ATEN").Value) Then
                            value = 0.0
                        Else
                            value = rs.Fields("ATEN").Value
                        End If
                        '
                        Call MDBFunInt_UpdateConfigWMT305(strEquiModBus, value)
                        '
                        'atualiza BRIXATEN(x) Modbus
                        If intIndex < 10 Then
                            strEquiModBusBrix = strModbusBRIXATTNLinVarZERO & intIndex
                        Else
                            strEquiModBusBrix = strModbusBRIXATTNLinVar01 & intIndex
                        End If
                        '
                        '
                        If IsDBNull(rs.Fields("Brix").Value) Then
                            value = 0.0
                        Else
                            value = rs.Fields("Brix").Value
                        End If
                        '
                        Call MDBFunInt_UpdateConfigWMT305(strEquiModBusBrix, value)
                    End If
                    '
                    rs.MoveNext()
                End While
            End If
            '
            rs.Close()
            '
            'atualiza demais variaveis
            intIndex = intIndex + 1
            ' Example: 12 selected records fill entries 1 to 12, and 13 to 50 are written as 0 for
            ' both the ATEN and the Brix names.
            For intI = intIndex To 50
                '
                'atualiza ATEN(x) Modbus
                If intI < 10 Then
                    strEquiModBus = strModbusATTNLinVarZERO & intI
                Else
                    strEquiModBus = strModbusATTNLinVar01 & intI
                End If
                '
                Call MDBFunInt_UpdateConfigWMT305(strEquiModBus, 0)
                'atualiza BRIXATEN(x) Modbus
                If intI < 10 Then
                    strEquiModBusBrix = strModbusBRIXATTNLinVarZERO & intI
                Else
                    strEquiModBusBrix = strModbusBRIXATTNLinVar01 & intI
                End If
                '
                Call MDBFunInt_UpdateConfigWMT305(strEquiModBusBrix, 0)
            Next
            '
            If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                '
                If fbytSelectRF = 1 Then
                    frmWMT305_Config.Sub_PopulateGridLin()
                ElseIf fbytSelectRF = 2 Then
                    frmWMT305_Config.Sub_PopulateGridLin_RF2()
                End If
            End If
        Catch Exception As Exception
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
        End Try
        '
    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
        '
    End Sub

    Private Sub dgLog_SelectionChanged(sender As Object, e As EventArgs) Handles dgLog.SelectionChanged
        '
    End Sub

    Private Sub MnuWMT305_DataLog_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MnuWMT305_DataLog.Opening
        '
    End Sub

    Private Sub MnuTempRefe_Click(sender As Object, e As EventArgs) Handles MnuTempRef.Click
        Dim intRow As Integer = dgLog.CurrentCellAddress.Y
        Dim intCol As Integer = dgLog.CurrentCellAddress.X
        ' Integer holds the row's sample temperature, so the cell is rounded on conversion with
        ' halves going to the even number: 23.4 becomes 23 and 24.5 becomes 24.
        Dim dblTempRef As Integer = 0
        '
        'LOCALIZA COORDENADA DA CELULA
        dblTempRef = dgLog.CurrentRow.Cells("ColTempAmostra").Value
        '
        If MsgBox("Você deseja usar o valor " & dblTempRef & " como a Temperatura de Compensação? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Only the text box changes. Nothing is saved until one of the compensation buttons
            ' runs.
            Me.txtCompTemp.Text = dblTempRef
        End If
        '

    End Sub

    ''' <summary>
    ''' Computes phase compensation for every record that has a DEFA value. It stores the
    ''' coefficient and reference temperature in the record, sets DEFA_COMP = Round((reference −
    ''' TAMO) × coefficient + DEFA), and reloads the grid. It does not write the _TEMPCOMP table;
    ''' cmdCompATEN_Click and the compensated transfers do that.
    ''' </summary>
    Private Sub cmdCompFase_Click(sender As Object, e As EventArgs) Handles cmdCompFase.Click
        'DECLARACAO DE VARIAVEIS
        'OBTEM O ID E NOME DO EQUIPAMENTO
        Dim intEquiID As Integer = 0
        Dim strNomeEqui As String = ""
        Dim dbLog As DAO.Database              'BASE DE DADOS VIRTUAL LOG COMPESATO

        Dim rs As DAO.Recordset
        Dim strSQL As String = ""

        'COLETA INFORMAÇÕES DO EQUIPAMENOTO SELECIONADO
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)

        'PROCEDIMENTO PARA REALIZAR A COMPENSAÇÃO DE TEMPERATURA EM FASE
        'VERIFICA SE O ARQUIVO ESTA ABERTO - SAI DA INTERFACE
        If Me.txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            'COLETA INFORMAÇÕES DO ARQUIVO LOG
            'ABRE O ARQUIVO DE LOG DE DADOS
            dbLog = DAODBEngine_definst.OpenDatabase(Me.txtFilePath.Text)
        Catch
            'NAO ABRE O ARQUIVO DE LOG DE DADOS
            MsgBox("Não foi possível abrir o arquivo de LOG de DADOS.", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        'SAI CASO TEMPERATURA REFERENCIA É ZERO
        If Not IsNumeric(txtCompTemp.Text) Then
            ' A box that is empty or not a number is rejected here. The text is converted with
            ' CSng for every row below.
            MsgBox("É necessário selecionar a temperatura de compensação antes de continuar.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        strSQL = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "
        rs = dbLog.OpenRecordset(strSQL)

        ' TAMO_COMP is assigned before the formula reads it back from the record, so the new
        ' reference is the one used in the subtraction.
        If Not rs.EOF Then
            '
            While Not rs.EOF
                '
                If Not IsDBNull(rs.Fields("DEFA").Value) Then
                    rs.Edit()
                    rs.Fields("COEF_TEMP").Value = nUDCoefComp.Value
                    rs.Fields("TAMO_COMP").Value = CSng(txtCompTemp.Text)
                    ' Example: reference 25, TAMO 30, coefficient 2 and DEFA 100 give (25 − 30) ×
                    ' 2 + 100 = 90. Math.Round without digits rounds to a whole number with halves
                    ' to even, so 90.5 becomes 90.
                    rs.Fields("DEFA_COMP").Value = System.Math.Round((rs.Fields("TAMO_COMP").Value - rs.Fields("TAMO").Value) * nUDCoefComp.Value + rs.Fields("DEFA").Value)

                    rs.Update(1, False)
                End If
                rs.MoveNext()
            End While
        End If
        '
        rs.Close()

        ' The grid is rebuilt so DEFA_COMP, TAMO_COMP and the other stored values show their new
        ' contents.
        Call Sub_ShowDataGridLog()
    End Sub

    ''' <summary>
    ''' Keeps one row of compensation settings in the equipment's _TEMPCOMP table of gdbTrab. The
    ''' first row is overwritten with the coefficient, the reference temperature and the current
    ''' time; a row is added only when the table is empty.
    ''' </summary>
    Private Sub Sub_AtualizaTabelaTempComp()
        '
        Dim intEquiID As Integer = 0
        Dim strNomeEqui As String = ""
        '
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)

        'REALIZA ATUALIZAÇÃO DOS DADOS DE TEMPERATURA DE COMPENSAÇÃO NO BANCO DE DADOS
        If Not IsNumeric(txtCompTemp.Text) Then
            ' Empty text, or text that is no number, is stored as 0 so that the CSng conversions below
            ' have a number to read.
            txtCompTemp.Text = 0
        End If

        Dim strSQL As String = "SELECT * FROM [" & strNomeEqui & "_TEMPCOMP] ; "
        Dim tempdb As DAO.Recordset = gdbTrab.OpenRecordset(strSQL)

        If Not tempdb.EOF Then
            tempdb.MoveFirst()
            tempdb.Edit()
            tempdb.Fields("COEFCOMP").Value = nUDCoefComp.Value
            tempdb.Fields("TEMPCOMP").Value = CSng(txtCompTemp.Text)
            tempdb.Fields("TIMESTAMP").Value = System.DateTime.Now
            tempdb.Update(1, False)
        Else
            'adddiciona novo registro
            tempdb.AddNew()
            tempdb.Fields("COEFCOMP").Value = nUDCoefComp.Value
            tempdb.Fields("TEMPCOMP").Value = CSng(txtCompTemp.Text)
            tempdb.Fields("TIMESTAMP").Value = System.DateTime.Now
            tempdb.Update(1, False)

        End If

        tempdb.Close()

    End Sub

    ''' <summary>
    ''' Each change enables or disables the compensation buttons and the coefficient, shows or hides
    ''' the three compensated grid columns, stores the new state in every record of the open log,
    ''' and updates the context-menu item.
    ''' </summary>
    Private Sub chkHabCompTemp_CheckedChanged(sender As Object, e As EventArgs) Handles chkHabCompTemp.CheckedChanged
        If Me.chkHabCompTemp.Checked Then
            Me.cmdCompATEN.Enabled = True
            Me.cmdCompFase.Enabled = True
            Me.nUDCoefComp.Enabled = True
            Me.ColDEFA_COMP.Visible = True
            Me.ColATEN_COMP.Visible = True
            Me.Col_COMP_TEMP.Visible = True
        Else
            Me.cmdCompATEN.Enabled = False
            Me.cmdCompFase.Enabled = False
            Me.nUDCoefComp.Enabled = False
            Me.ColDEFA_COMP.Visible = False
            Me.ColATEN_COMP.Visible = False
            Me.Col_COMP_TEMP.Visible = False
        End If
        '
        Call FunBlnHabilitaFlagTempCompLog()
        '
        Call Sub_HabilitaDesabilitaMenuTempComp(chkHabCompTemp.Checked)
        '
    End Sub

    ''' <summary>
    ''' Writes the checkbox state into HabTempComp of every record, so Sub_ShowTempCoefTemp reads
    ''' the same state back when the file is opened again. It returns True after the write, False
    ''' when an exception is caught, and the default False when no log file is open.
    ''' </summary>
    Private Function FunBlnHabilitaFlagTempCompLog() As Boolean
        Try
            '
            If gstrFilePathLOG.Length > 0 Then
                'VERIFICA QUANTOS ARQUIVOS FORAM SELECIONADOS PELO USUÁRIO 
                'CONTAGEM DE TOTAL DE DADOS PARA SER ATUALIZADO
                Dim intEquiID As Integer = 0
                Dim strNomeEqui As String = ""
                Dim strSQL1 As String = ""
                '
                Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)
                '
                Dim blnAtualizaTodos As Boolean = True
                '
                FunBlnHabilitaFlagTempCompLog = True
                '
                Dim dbTemp As DAO.Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
                Dim strSQL As String = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "
                Dim rs1 As DAO.Recordset = dbTemp.OpenRecordset(strSQL)
                '
                If Not rs1.EOF Then
                    While Not rs1.EOF
                        'realiza a edição do primeiro registro
                        rs1.Edit()
                        rs1.Fields("HabTempComp").Value = chkHabCompTemp.Checked
                        rs1.Update(1, False)
                        '
                        rs1.MoveNext()
                    End While
                    '
                    rs1.Close()
                    '
                End If
                '
            End If
            '
        Catch Exception As Exception
            FunBlnHabilitaFlagTempCompLog = False
        End Try
        '
    End Function


    ''' <summary>
    ''' ATEN counterpart of cmdCompFase_Click. For each record with a DEFA value it sets ATEN_COMP =
    ''' Round((reference − TAMO) × coefficient + ATEN), then saves the settings with
    ''' Sub_AtualizaTabelaTempComp and reloads the grid.
    ''' </summary>
    Private Sub cmdCompATEN_Click(sender As Object, e As EventArgs) Handles cmdCompATEN.Click
        'DECLARACAO DE VARIAVEIS
        'OBTEM O ID E NOME DO EQUIPAMENTO
        Dim intEquiID As Integer = 0
        Dim strNomeEqui As String = ""
        Dim dbLog As DAO.Database              'BASE DE DADOS VIRTUAL LOG COMPESATO
        Dim rs As DAO.Recordset
        Dim strSQL As String = ""

        'COLETA INFORMAÇÕES DO EQUIPAMENOTO SELECIONADO
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)

        'PROCEDIMENTO PARA REALIZAR A COMPENSAÇÃO DE TEMPERATURA
        'VERIFICA SE O ARQUIVO ESTA ABERTO - SAI DA INTERFACE
        If Me.txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            'COLETA INFORMAÇÕES DO ARQUIVO LOG
            'ABRE O ARQUIVO DE LOG DE DADOS
            dbLog = DAODBEngine_definst.OpenDatabase(Me.txtFilePath.Text)
        Catch
            'NAO ABRE O ARQUIVO DE LOG DE DADOS
            MsgBox("Não foi possível abrir o arquivo de LOG de DADOS.", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        'SAI CASO TEMPERATURA REFERENCIA É ZERO
        If Not IsNumeric(txtCompTemp.Text) Then
            MsgBox("É necessário selecionar a temperatura de compensação antes de continuar.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'PROCEDIMENTO PARA REALIZAR COMPENSAÇÃO DE ATENUAÇÃO
        strSQL = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "
        rs = dbLog.OpenRecordset(strSQL)
        If Not rs.EOF Then
            '
            While Not rs.EOF
                '
                If Not IsDBNull(rs.Fields("DEFA").Value) Then
                    rs.Edit()
                    rs.Fields("COEF_TEMP").Value = nUDCoefComp.Value
                    rs.Fields("TAMO_COMP").Value = CSng(txtCompTemp.Text)
                    ' Example: reference 20, TAMO 18, coefficient 1.5 and ATEN 40 give (20 − 18) ×
                    ' 1.5 + 40 = 43.
                    rs.Fields("ATEN_COMP").Value = System.Math.Round((rs.Fields("TAMO_COMP").Value - rs.Fields("TAMO").Value) * nUDCoefComp.Value + rs.Fields("ATEN").Value)

                    rs.Update(1, False)
                End If
                rs.MoveNext()
            End While
        End If
        '
        rs.Close()
        '
        Call Sub_AtualizaTabelaTempComp()
        '
        Call Sub_ShowDataGridLog()
        '
    End Sub

    ''' <summary>
    ''' Shows the compensation controls only when the code entered in frmWMT305_LogSenha matches; a
    ''' mismatch hides them again and stops. When the device is on line (bit value 1 of
    ''' gintOnLineStatus), two commands are then queued in gAsyncCmmdSend.
    ''' </summary>
    Private Sub cmdLoginCompTemp_Click(sender As Object, e As EventArgs) Handles cmdLoginCompTemp.Click
        '
        If Me.txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '

        frmWMT305_LogSenha.ShowDialog()

        ' Each attempt sets the visibility afresh, so a wrong entry also hides controls that an
        ' earlier correct entry had shown.
        If fstrSenhaTempComp = "9999" Then
            Me.chkHabCompTemp.Visible = True
            Me.lblTempComp.Visible = True
            Me.txtCompTemp.Visible = True
            Me.lblCoefComp.Visible = True
            Me.nUDCoefComp.Visible = True
            Me.cmdCompFase.Visible = True
            Me.cmdCompATEN.Visible = True
        Else
            'OCULTA OS OBJETOS
            Me.chkHabCompTemp.Visible = False
            Me.lblTempComp.Visible = False
            Me.txtCompTemp.Visible = False
            Me.lblCoefComp.Visible = False
            Me.nUDCoefComp.Visible = False
            Me.cmdCompFase.Visible = False
            Me.cmdCompATEN.Visible = False
            MsgBox("Senha incorreta", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim lngTPos As Long = 0
        Dim lngSPos As Long = 0
        '
        'EXECUTA O MODO AUTOMATICO CASO ESTEJA CONECTADO AO WMT305
        If (gintOnLineStatus And 1) Then
            '
            'Salva dados do arquivo ini
            Dim intIndex As Integer = 0
            Dim strBuffer As String = ""
            Dim sngValue As Single = 0
            '
            lngTPos = UBound(gAsyncCmmdSend) + 1
            ' UBound + 1 is the index of a new last slot, and ReDim Preserve grows the array by
            ' one while keeping the commands already queued.
            ReDim Preserve gAsyncCmmdSend(lngTPos)
            sngValue = 0.0
            'este copntrole foi criado para nao recarregar o arquivo correto
            gintSenhaCalibWMT305 = 9999
            ' The frame is the device ID character, "@", gintSenhaCalibWMT305 split into high and
            ' low bytes, a command character, then sngValue split into high and low bytes. The
            ' split works like this: 1000 \ 256 = 3 and 1000 Mod 256 = 232. With sngValue 0, both
            ' value bytes are 0.
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ &H100) _
                        & Chr(gintSenhaCalibWMT305 Mod &H100) _
                        & "7" & Chr(sngValue \ &H100) _
                        & Chr(sngValue Mod &H100)
            '
            gAsyncCmmdSend(lngTPos).Buffer = strBuffer
            gAsyncCmmdSend(lngTPos).TimeOut = 1000
            gAsyncCmmdSend(lngTPos).CommandIndex = 1930
            '
            'Salva dados do arquivo ini
            lngTPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTPos)
            sngValue = 0.0
            ' The second command differs only in its command character and CommandIndex, and it is
            ' queued after the first.
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ &H100) _
                        & Chr(gintSenhaCalibWMT305 Mod &H100) _
                        & "6" & Chr(sngValue \ &H100) _
                        & Chr(sngValue Mod &H100)
            '
            gAsyncCmmdSend(lngTPos).Buffer = strBuffer
            gAsyncCmmdSend(lngTPos).TimeOut = 1000
            gAsyncCmmdSend(lngTPos).CommandIndex = 1931
        End If
    End Sub

    ''' <summary>
    ''' Sends pstrBuffer once, waits for a reply, and checks its CRC. When the reply is not an error
    ''' frame, it decodes four bytes into psngValue. It returns True only on that path; a timeout,
    ''' CRC mismatch, error reply or exception returns False after closing frmPrgBar, hiding the
    ''' status-bar progress and clearing the wait cursor.
    ''' </summary>
    Public Function FunBln_WMT305_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        '
        Dim i As Integer = 0
        Dim TerminalTX(3) As Byte
        Dim intResp As Integer = 0
        Dim bufResp As String = ""
        '
        FunBln_WMT305_CalibrarFloat = False
        '
        System.Windows.Forms.Application.UseWaitCursor = True
        ' Any runtime error jumps to Error1, which undoes the same UI state as the normal exits.
        On Error GoTo Error1
        '
        'ESTE TIMER REALIZA INTERAÇÃO EM BACKGROUND QUE ENVIA DADOS DE CONTROLE
        'DE VALORES DA PROGRESS BAR
        'Se faz necessário pois a PROGRESSBAR via thread bloquei os valore no
        ' "mudando" e em "tarefas" não atualizando.
        '
        frmPrgBar.Show()

        Call Mod_Comm.sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call Mod_Comm.sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        'Atualiza a PROGRESS BAR
        Call Mod_Comm.sub_RxTxImg(False)
        ' The status-bar range is 0 to 1, so this single step fills it.
        i = i + 1
        Call Mod_Comm.sub_UpdatePrgBar(i)
        frmMain.sbStatusBar_Panel3.Value = i
        'BUSCA DAS VARIAVEIS Nº DE PULSOS E OS FLAGS DE ON/OFF
        Dim shtReadValue As Short = 0
        shtReadValue = 9
        '
        bufResp = ""
        '
        For i = 1 To 1
            'ENVIAR SENHA
            If MCO_FunboolEnvRecDado(CByte(i), pstrBuffer, bufResp, shtReadValue, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            'faz isso para nao travar a interface
            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If
            'CALCULA E VERIFICA CRC
            'não é feita a verificaçã oda resposta para nao checar de forma desnecessaria o servido que alterou modo.. table.
            MCO_Sub_GeraCRC_TCP_Com(bufResp)
            ' A reply of two characters or fewer counts as no answer and is reported as the device
            ' not responding.
            If Len(bufResp) > 2 Then
                If MCO_funbool_ComparaCRC(bufResp) Then
                    'METODOLOGIA ABAIXO SERVE PARA PEGAR OS BINARIOS DA MENSAGEM,
                    'OS NUMEROS, A PARTIR DA POSIÇÃO 7. POR EXEMPLO, O Nº 2 DE
                    'PULSOS É INICIADO NA POSIÇÃO 8  E NO CASO DO ULTIMO, POSIÇÃO 15
                    If Not ((Asc(Mid(bufResp, 2, 1))) = &HC0) Then
                        'COLETAR DADOS
                        TerminalTX(0) = Asc(Mid(bufResp, 9, 1))
                        ' Characters 6 to 9 of the reply (Mid is 1-based) are taken in reverse
                        ' order: character 9 goes to byte 0 and character 6 to byte 3.
                        ' FunBln_Convert_4BytesToFloat then builds psngValue from these bytes.
                        TerminalTX(1) = Asc(Mid(bufResp, 8, 1))
                        TerminalTX(2) = Asc(Mid(bufResp, 7, 1))
                        TerminalTX(3) = Asc(Mid(bufResp, 6, 1))
                        '
                        FunBln_Convert_4BytesToFloat(TerminalTX, psngValue)
                        ' Exit For leaves the single pass and reaches the success exit, which is
                        ' the only place the result becomes True.
                        Exit For
                        '
                    Else
                        'RECEBEU UM CÓDIGO DE ERRO
                        If Not ((Asc(Mid(bufResp, 2, 1))) = &HC0) Then
                        Else
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                            '
                        End If
                    End If
                    '
                Else
                    'NAO CONFERE O RESULTADO
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)  'Verifica a conexao ou configuracao do equipamento
                    '
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Else
                'NAO RECEBEU NADA. DA TIMEOUT
                If i > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)  'O equipamento não está respondendo
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            '
        Next
        '
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WMT305_CalibrarFloat = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

Error1:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
        '
    End Function

#Region "Sub Routines"
    ''' <summary>
    ''' On line, the calibration form is shown with gblnComeFromWMT305DataLogger set, then hidden
    ''' and driven to send its password and read all temperature coefficients. Off line,
    ''' frmWMT305_DataLog_Coef is shown instead.
    ''' </summary>
    Private Sub cmdCoeficientes_Click(sender As Object, e As EventArgs) Handles cmdCoeficientesNew.Click
        '
        If (gintOnLineStatus And 1) Then
            gblnComeFromWMT305DataLogger = True
            frmWMT305_Calibracao.Show()                                             'Exibe o formulário parcial)
            '
            'NA VERDADE PEGA O MODELO DO FRM, COMO ENTRA PELO MECANISMO
            'NORMAL, E DEPOIS OCULTA E INICIA A INTERAÇÃO DE LEITURA DE FLOAT
            frmWMT305_Calibracao.MinimizeBox = True
            Call frmWMT305_Calibracao.Hide()
            Call frmWMT305_Calibracao.cmdSendPasswordCal()
            Call frmWMT305_Calibracao.cmdLerTodosCoefTemp_Click(frmWMT305_Calibracao.cmdLerTodosCoefTemp, New EventArgs)
        Else
            frmWMT305_DataLog_Coef.Show()                                             'Exibe o formulário parcial
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' Same check as cmdLoginCompTemp_Click, applied to the newer set of three controls. No device
    ''' commands are queued here.
    ''' </summary>
    Private Sub cmdLoginCompTempNew_Click(sender As Object, e As EventArgs) Handles cmdLoginCompTempNew.Click
        '
        If Me.txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '
        Call frmWMT305_LogSenha.ShowDialog()

        If fstrSenhaTempComp = "9999" Then
            Me.chkHabCompTempNew.Visible = True
            Me.cmdCoeficientesNew.Visible = True
            Me.cmdCompTempDefaNew.Visible = True
        Else
            'OCULTA OS OBJETOS
            Me.chkHabCompTempNew.Visible = False
            Me.cmdCoeficientesNew.Visible = False
            Me.cmdCompTempDefaNew.Visible = False
            MsgBox("Senha incorreta", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Computes DEFA_COMP from per-device coefficients instead of the coefficient box. The row of
    ''' _TEMPCOMPV2 for the current serial number supplies COEFTEMP_F1_A and COEFTEMP_F2_A. Every
    ''' record with a DEFA value is compensated to the fixed reference 350, using the F1 coefficient
    ''' when TAMO is at most 350 and F2 above it.
    ''' </summary>
    Private Sub cmdCompTempDefa_Click(sender As Object, e As EventArgs) Handles cmdCompTempDefaNew.Click
        'DECLARACAO DE VARIAVEIS
        'OBTEM O ID E NOME DO EQUIPAMENTO
        Dim intEquiID As Integer = 0
        Dim strNomeEqui As String = ""
        Dim dbLog As DAO.Database              'BASE DE DADOS VIRTUAL LOG COMPESATO
        Dim rs As DAO.Recordset
        Dim strSQL As String = ""
        'OBTEM O VALOR DA DEFASAGEM DE CADA TEMPERATURA AMOSTRADA (COMPENSADAS)
        Dim sng_AL_DEFA_T_1_Comp, sng_AL_DEFA_T_2_Comp As Single
        'OS SEGUINTES VALORES SÃO AS TABELAS LOG DAS TEMPERATURAS
        Dim sng_AL_TEMPCOMP_F1_A, sng_AL_TEMPCOMP_F1_B, sng_AL_TEMPCOMP_F1_C, sng_AL_TEMPCOMP_F1_D, sng_AL_TEMPCOMP_F2_A, sng_AL_TEMPCOMP_F2_B, sng_AL_TEMPCOMP_F2_C, sng_AL_TEMPCOMP_F2_D As Single
        Dim sng_COEF_T_1_DEFA, sng_COEF_T_2_DEFA As Single

        'COLETA INFORMAÇÕES DO EQUIPAMENOTO SELECIONADO
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)

        'PROCEDIMENTO PARA REALIZAR A COMPENSAÇÃO DE TEMPERATURA
        'VERIFICA SE O ARQUIVO ESTA ABERTO - SAI DA INTERFACE
        If Me.txtFilePath.Text.Length = 0 Then
            MsgBox("Não existe arquivo associado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'CONFIRMA COEFICIENTES DE TEMPERATURA

        strSQL = "SELECT * FROM [" & strNomeEqui & "_TEMPCOMPV2] Where SERIAL_NUMBER = " & gtypCmdLook.intSerialNumber & " ; "

        Dim rsTemp As DAO.Recordset = gdbTrab.OpenRecordset(strSQL)
        ' When no row matches the serial number, both coefficients stay 0 and DEFA_COMP becomes
        ' DEFA rounded to a whole number.
        If Not rsTemp.EOF Then
            sng_AL_TEMPCOMP_F1_A = rsTemp.Fields("COEFTEMP_F1_A").Value
            sng_AL_TEMPCOMP_F1_B = rsTemp.Fields("COEFTEMP_F1_B").Value
            sng_AL_TEMPCOMP_F1_C = rsTemp.Fields("COEFTEMP_F1_C").Value
            sng_AL_TEMPCOMP_F1_D = rsTemp.Fields("COEFTEMP_F1_D").Value
            sng_COEF_T_1_DEFA = rsTemp.Fields("COEFTEMP_F1_A").Value

            sng_AL_TEMPCOMP_F2_A = rsTemp.Fields("COEFTEMP_F2_A").Value
            sng_AL_TEMPCOMP_F2_B = rsTemp.Fields("COEFTEMP_F2_B").Value
            sng_AL_TEMPCOMP_F2_C = rsTemp.Fields("COEFTEMP_F2_C").Value
            sng_AL_TEMPCOMP_F2_D = rsTemp.Fields("COEFTEMP_F2_D").Value
            sng_COEF_T_2_DEFA = rsTemp.Fields("COEFTEMP_F2_A").Value
        End If
        '
        rsTemp.Close()

        Try
            'COLETA INFORMAÇÕES DO ARQUIVO LOG
            'ABRE O ARQUIVO DE LOG DE DADOS
            dbLog = DAODBEngine_definst.OpenDatabase(Me.txtFilePath.Text)
        Catch
            'NAO ABRE O ARQUIVO DE LOG DE DADOS
            MsgBox("Não foi possível abrir o arquivo de LOG de DADOS.", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        'SAI CASO TEMPERATURA REFERENCIA É ZERO
        If Not IsNumeric(txtCompTemp.Text) Then
            ' The reference box must be numeric to continue, though the formula below uses the
            ' fixed 350 rather than the box.
            MsgBox("É necessário selecionar a temperatura de compensação antes de continuar.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'PROCEDIMENTO PARA REGISTRAR CODE
        strSQL = "SELECT * FROM [" & strNomeEqui & "_Log] ORDER BY [Index] ASC  ; "
        rs = dbLog.OpenRecordset(strSQL)
        If Not rs.EOF Then
            '
            While Not rs.EOF
                '
                If Not IsDBNull(rs.Fields("DEFA").Value) Then
                    ' Examples: TAMO 300, F1 coefficient 0.5 and DEFA 1000 give (350 − 300) × 0.5
                    ' + 1000 = 1025. TAMO 400 with F2 coefficient 0.4 gives (350 − 400) × 0.4 +
                    ' 1000 = 980. TAMO exactly 350 takes the F1 branch and leaves DEFA unchanged.
                    If rs.Fields("TAMO").Value <= 350 Then
                        'SE TEMPERATURA DA AMOSTRA FOR ABAIXO DE 350
                        rs.Edit()
                        sng_AL_DEFA_T_1_Comp = Math.Round((350 - rs.Fields("TAMO").Value) * sng_COEF_T_1_DEFA + rs.Fields("DEFA").Value)
                        rs.Fields("DEFA_COMP").Value = sng_AL_DEFA_T_1_Comp
                    Else
                        'SE TEMPERATURA DA AMOSTRA FOR ACIMA DE 350
                        rs.Edit()
                        sng_AL_DEFA_T_2_Comp = Math.Round((350 - rs.Fields("TAMO").Value) * sng_COEF_T_2_DEFA + rs.Fields("DEFA").Value)
                        rs.Fields("DEFA_COMP").Value = sng_AL_DEFA_T_2_Comp
                    End If
                    '
                    rs.Update(1, False)
                End If
                rs.MoveNext()
            End While
        End If
        '
        rs.Close()

        ' The grid is rebuilt so the new DEFA_COMP values appear in their column.
        Call Sub_ShowDataGridLog()
        '
    End Sub

    Private Sub chkHabCompTempNew_CheckedChanged(sender As Object, e As EventArgs) Handles chkHabCompTempNew.CheckedChanged

    End Sub
#End Region

#End Region

End Class
