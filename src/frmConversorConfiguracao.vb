' Lets the user open a .wbs configuration file, which is read as a DAO database, show its
' Equipamento row in labels, and convert it to one of four model ids (36 to 39). Opening goes
' through cmbAbrir_Click into sub_AbrirConfigWMT305_WMT306, which fills the labels. Each convert
' button passes its id to fun_ConversorConfiguracao and, on success, reloads the file. The
' conversion copies template tables into the file and carries the old values across. The steps
' share txtFileOpened.Text as the file path and lblEquip.Text as the current model name, from
' which table names are built, so a file must be opened before converting. Option Compare Text
' makes every string comparison here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports DAO

Public Class frmConversorConfiguracao

    Private Sub cmbAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAbrir.Click
        Try
            Dim dlg As New OpenFileDialog
            Dim Resp As MsgBoxResult
            Dim FileName As String

            dlg.InitialDirectory = gstrAppPath & "Working"
            dlg.Filter = "Files (*.wbs)|*.wbs"
            dlg.FilterIndex = 2
            dlg.RestoreDirectory = True
            ' The title is looked up in the localized strings by adding the language offset to the
            ' base index 189.
            dlg.Title = GetStrings(189 + gintLanguage)

            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                FileName = dlg.FileName
                txtFileOpened.Text = FileName

                ' Cancelling clears the path, so a later conversion stops at its empty-path check
                ' instead of acting on an unconfirmed file.
                Resp = MsgBox("O Garravel irá verificar se a configuração necessita de alguma atualização. Se sim, o Garravel irá executar a atualização desta configuração. Deseja Continuar?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question)
                If Resp = MsgBoxResult.Cancel Then
                    txtFileOpened.Text = ""
                    Exit Sub
                End If

                sub_AbrirConfigWMT305_WMT306(FileName)
            End If

            ' This step is also reached when the dialog is cancelled. fun_ConversorConfiguracao
            ' itself rejects an empty path.
            cmdConverterToWMT305_V1.Enabled = True
            cmdConverterToWMT306_V1.Enabled = True
            cmdConverterToWMT305_V2.Enabled = True
            cmdConverterToWMT306_V2.Enabled = True

        Catch ex As Exception
            ' Any error clears the wait cursor, the chosen path and the labels, and shows a message.
            Application.UseWaitCursor = False
            txtFileOpened.Text = ""
            Sub_LimpaRotulos()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the labels and the group caption from the first Equipamento row of the given file. The
    ''' conversion later reads lblEquip.Text from here, so this must run on the same file before any
    ''' conversion.
    ''' </summary>
    Private Sub sub_AbrirConfigWMT305_WMT306(ByVal FileName As String)
        Dim vFileName() As String
        Dim varFileName As String
        Dim i As Integer
        Dim intFileLen As Short
        Dim varPath As String = ""
        Dim TagName As String
        Dim adoSQLStatement As String
        Dim P_Objeto As String
        Dim gdbData As Database
        Dim vntData As Recordset
        Dim rsdProtheus As Recordset
        Dim rsdpwd As Recordset
        Dim rsdicp As Recordset
        Dim vgintEqId As Integer
        Dim vgstrEquip As String
        Dim vgstrDesc As String
        Dim VersaoConf As String
        Dim vldtDataInicial As String
        Dim intModelId As String
        Dim vldtDataFinal As String

        Application.UseWaitCursor = True

        ' For example, "C:\W\abc.wbs" splits into three parts: varFileName becomes "abc.wbs", the
        ' loop builds varPath "C:\W\", and the split on "." gives P_Objeto "abc".
        vFileName = FileName.Split("\")
        intFileLen = vFileName.GetUpperBound(0)
        varFileName = vFileName(intFileLen)

        For i = 0 To vFileName.GetUpperBound(0) - 1
            varPath = varPath & vFileName(i) & "\"
        Next
        vFileName = varFileName.Split(".")
        P_Objeto = vFileName(0)

        ' On failure the file is not opened and its path is cleared, so no conversion runs on it
        ' with the labels of another file. The wait cursor is reset here because the caller does
        ' not reset it.
        If Not frmMain.FunBln_CorrigeArquivoAberto(FileName) Then
            Application.UseWaitCursor = False
            txtFileOpened.Text = ""
            Exit Sub
        End If

        ' The file is opened only after the check above has accepted it. It is closed again at the
        ' end of this method.
        gdbData = DAODBEngine_definst.OpenDatabase(FileName)

        vgintEqId = 0
        vgstrEquip = ""
        vgstrDesc = ""
        VersaoConf = ""
        intModelId = ""
        vldtDataInicial = ""
        vldtDataFinal = ""

        vntData = gdbData.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)

        ' Only the first row is read. An empty table leaves every label blank, which later makes
        ' the conversion build table names such as "_Config".
        If Not vntData.EOF Then
            vgintEqId = vntData.Fields("EqId").Value
            vgstrEquip = vntData.Fields("Nome").Value.ToString
            vgstrDesc = vntData.Fields("Descricao").Value.ToString
            VersaoConf = vntData.Fields("Versao").Value.ToString
            intModelId = vntData.Fields("TagEquip").Value.ToString
            vldtDataInicial = vntData.Fields("DataInicial").Value.ToString
            vldtDataFinal = vntData.Fields("DataFinal").Value.ToString

        Else
            vgintEqId = 0
            vgstrEquip = ""
            vgstrDesc = ""
            VersaoConf = ""
            intModelId = ""
            vldtDataInicial = ""
            vldtDataFinal = ""
        End If
        vntData.Close()

        lblEquip.Text = vgstrEquip
        lblDesc.Text = vgstrDesc
        lblConfig.Text = varFileName
        lblVersao.Text = VersaoConf
        lblDataInicial.Text = vldtDataInicial
        lblTag.Text = intModelId

        Application.UseWaitCursor = False

        gdbData.Close()

        ' For example, name "WMT305" and version "1" give the caption "Converter a configuração
        ' de: WMT305/V1 para:".
        gbConverter.Text = "Converter a configuração de: " & vgstrEquip & "/V" & VersaoConf & " para:"
    End Sub

    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Making frmMain the MDI parent and showing it ensures the main window is visible whenever
    ''' this form is created.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Handles Me.FormClosed binds this handler to this form despite its name. The main form's menu
    ''' and toolbar adjustment is given this form's menu item and True.
    ''' </summary>
    Private Sub frmExportToExcel_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConversorConfiguracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The convert buttons stay disabled until cmbAbrir_Click runs, so a conversion needs an
    ''' attempt to open a file first.
    ''' </summary>
    Private Sub frmExportToExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Sub_LimpaRotulos()

        cmdConverterToWMT305_V1.Enabled = False
        cmdConverterToWMT306_V1.Enabled = False

        cmdConverterToWMT305_V2.Enabled = False
        cmdConverterToWMT306_V2.Enabled = False
    End Sub

    Private Sub Sub_LimpaRotulos()
        lblEquip.Text = ""
        lblDesc.Text = ""
        lblConfig.Text = ""
        lblVersao.Text = ""
        lblDataInicial.Text = ""
        lblTag.Text = ""
    End Sub

    Public Sub Sub_AtualizaLinguaFrmExportToExcel()

    End Sub

    Private Sub lblResultado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtFileOpened_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileOpened.TextChanged

    End Sub

    ''' <summary>
    ''' Every path where fun_ConversorConfiguracao returns False has already shown its own message,
    ''' so nothing more is shown here. On success the reload refreshes the labels with the new name
    ''' and version.
    ''' </summary>
    Private Sub cmdConverterToWMT305_V1_Click(sender As Object, e As EventArgs) Handles cmdConverterToWMT305_V1.Click
        Dim ResultOpen As Boolean
        Dim pintID As Integer

        pintID = 36                             'Modelo WMT305 Version 1
        ResultOpen = fun_ConversorConfiguracao(pintID)

        If ResultOpen = True Then
            MsgBox("Arquivo convertido com sucesso!", MsgBoxStyle.Information)
            sub_AbrirConfigWMT305_WMT306(txtFileOpened.Text)
        Else
            'Converção mal sucedida!
        End If
    End Sub

    Private Sub cmdConverterWMT306_Click(sender As Object, e As EventArgs) Handles cmdConverterToWMT306_V1.Click
        Dim ResultOpen As Boolean
        Dim pintID As Integer

        pintID = 37                             'Modelo WMT306 Version 1
        ResultOpen = fun_ConversorConfiguracao(pintID)

        If ResultOpen = True Then
            MsgBox("Arquivo convertido com sucesso!", MsgBoxStyle.Information)
            sub_AbrirConfigWMT305_WMT306(txtFileOpened.Text)
        Else
            'Converção mal sucedida!
        End If
    End Sub

    Private Sub cmdConverterToWMT305_V2_Click(sender As Object, e As EventArgs) Handles cmdConverterToWMT305_V2.Click
        Dim ResultOpen As Boolean
        Dim pintID As Integer

        pintID = 38                             'Modelo WMT305 Version 2
        ResultOpen = fun_ConversorConfiguracao(pintID)

        If ResultOpen = True Then
            MsgBox("Arquivo convertido com sucesso!", MsgBoxStyle.Information)
            sub_AbrirConfigWMT305_WMT306(txtFileOpened.Text)
        Else
            'Converção mal sucedida!
        End If
    End Sub

    ''' <summary>
    ''' Converts the open file to model pintID: reads the target model from Constante.mdb, reads the
    ''' old frequency and curve settings, copies the target templates, carries old Valor and
    ''' NOMEPROCESSO entries across by key, then rewrites the Equipamento row. Returns True only
    ''' after that last write.
    ''' </summary>
    Public Function fun_ConversorConfiguracao(pintID As Integer) As Boolean
        Dim dblProtheus As Database
        Dim intControleSAIDA1 As Integer = 0
        Dim intControleSAIDA2 As Integer = 0

        Dim intControleSAIDA1_VALUE As Integer = 0
        Dim intControleSaida2_Value As Integer = 0

        Dim intControleSAIDA1_DESCRICAO As Integer = 0
        Dim intControleSaida2_DESCRICAO As Integer = 0

        Dim intTIPOCURVA As Integer = 0
        Dim intTIPOCURVOU2 As Integer = 0

        Try
            ' The result stays False on every exit except the final success path.
            fun_ConversorConfiguracao = False

            ''nome equipamento
            If txtFileOpened.Text = "" Then
                MsgBox("É necessário ter uma arquivo de configuração selecionado!", MsgBoxStyle.Exclamation)
                GoTo FimProc
            End If

            Dim ResultBool As Boolean
            Dim ConstCon As New OleDbConnection
            Dim ConstComm As New OleDbCommand
            Dim ConstState As ConnectionState = ConstCon.State
            Dim StrSQL As String = Nothing

            ' Target model data comes from Constante.mdb through OleDb. If several rows match, the
            ' last one wins. If none match, the strings stay empty, and converting the empty
            ' version at the Convert.ToInt32 step below throws into the Catch.
            ConstCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            ConstState = ConstCon.State

            If ConstCon.State = ConnectionState.Closed Then
                ConstCon.Open()
            End If

            ConstComm.Connection = ConstCon
            Dim ModelName As String = ""
            Dim ModelDescricao As String = ""
            Dim ModelVersao As String = ""

            StrSQL = "SELECT * FROM Equipamento WHERE Id = " & pintID & " ;"

            ConstComm.CommandText = StrSQL
            Dim Constdr As OleDbDataReader = ConstComm.ExecuteReader()

            While Constdr.Read()
                ModelName = Constdr("Nome").ToString()
                ModelDescricao = Constdr("Descricao").ToString()
                ModelVersao = Constdr("Versao").ToString()
            End While

            Constdr.Close()
            ConstCon.Close()

            ''Equipamento Atual Configurado
            dblProtheus = DAODBEngine_definst.OpenDatabase(txtFileOpened.Text)

            Dim Rst As Recordset
            Dim ModelAtual As String = ""
            Dim ModelDescAtual As String = ""
            Dim ModelVersaoAtual As String = ""
            Dim ModelTag As String = ""
            Dim ModelData As String = ""
            Dim intEqId As Integer = 0
            Dim intVersaoNova As Integer = 0

            ' Only the first Equipamento row of the file is used, as in
            ' sub_AbrirConfigWMT305_WMT306.
            Rst = dblProtheus.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)

            If Not Rst.EOF Then
                intEqId = Rst.Fields("EqId").Value

                ' If the file's EqId already equals the requested id, the conversion stops,
                ' because the Equipamento row carries the id written by a previous conversion.
                If intEqId = pintID Then
                    MsgBox("A configuração já está convertida para a versão selecionada!.", MsgBoxStyle.Exclamation)
                    Rst.Close()
                    dblProtheus.Close()
                    GoTo FimProc
                End If

                intVersaoNova = Convert.ToInt32(ModelVersao)
            Else
                MsgBox("Erro Fatal! Não é possível prosseguir com o processo de conversão de configuração.", MsgBoxStyle.Critical)
                dblProtheus.Close()
                GoTo FimProc
            End If
            Rst.Close()

            ''Equipamento Nova configuração ser Convertido.
            If intEqId = 36 Or intEqId = 37 Then
                ResultBool = Mod_WMT305.Mod_Funbool_Get_FREQ1_FREQ2(dblProtheus, lblEquip.Text & "_Config", intControleSAIDA1, intControleSAIDA2)
                ResultBool = Mod_WMT305.Mod_Funbool_GetTipoCurvaATENorDEF(dblProtheus, (lblEquip.Text & ("_" & "Config")), intTIPOCURVA, intTIPOCURVOU2)
            End If

            If intEqId = 38 Or intEqId = 39 Then
                ResultBool = Mod_WMT305.Mod_Funbool_Get_ALL_FREQ_V2(dblProtheus, (lblEquip.Text & ("_" & "Config")), intControleSAIDA1_VALUE, intControleSaida2_Value, intControleSAIDA1_DESCRICAO, intControleSaida2_DESCRICAO)
                ResultBool = Mod_WMT305.Mod_Funbool_GetTipoCurvaATENorDEF(dblProtheus, (lblEquip.Text & ("_" & "Config")), intTIPOCURVA, intTIPOCURVOU2)
            End If

            ''Adicionando no Equipamento: Modbus Config
            Dim vFileName() As String
            Dim intFileLen As Short
            Dim varFileName As String
            Dim varPath As String = ""
            Dim varFileNameMDB As String
            Dim i As Integer
            Dim RstConfig As Recordset
            Dim RstConfigModel As Recordset
            Dim StrTable As String
            Dim StringModelModbus As String
            Dim StringModelConfig As String

            ''Adicionando no Equipamento: Name Process
            Dim RstNomeProcesso As Recordset
            Dim rstDataBranco As Recordset

            ''Adicionando mais uma coluna que ela iria sobrescrever a coluna equipamento_config.
            Dim rstConfigColName As Recordset
            Dim strModelName As String

            ' The path is split again, as in sub_AbrirConfigWMT305_WMT306, to get the folder and
            ' file name that ModSub_CopiaTabela needs.
            vFileName = txtFileOpened.Text.Split("\")
            intFileLen = vFileName.GetUpperBound(0)
            varFileName = vFileName(intFileLen)

            For i = 0 To vFileName.GetUpperBound(0) - 1
                varPath = varPath & vFileName(i) & "\"
            Next

            ' All dot-separated parts except the last are rejoined with dots, so "my.cfg.wbs"
            ' gives varFileNameMDB "my.cfg". Adding ".wbs" afterwards rebuilds the original file
            ' name.
            vFileName = varFileName.Split(".")
            varFileNameMDB = ""
            For i = 0 To vFileName.GetUpperBound(0) - 1
                If i = vFileName.GetUpperBound(0) - 1 Then
                    varFileNameMDB = varFileNameMDB & vFileName(i)
                Else
                    varFileNameMDB = varFileNameMDB & vFileName(i) & "."
                End If
            Next

            '' Continuação.

            StringModelModbus = ModelName & "_Modbus"
            StringModelConfig = ModelName & "_Config"

            Dim strConfigAnterior As String = lblEquip.Text & "_Config"
            Dim strNomeProcessoAnterior As String = lblEquip.Text & "_NOMEPROCESSO"
            ' With the same model name, the template copies below replace the old tables, so
            ' those are first kept under another name for the carry-over.
            If lblEquip.Text = ModelName Then
                strConfigAnterior = lblEquip.Text & "_Config_Anterior"
                strNomeProcessoAnterior = lblEquip.Text & "_NOMEPROCESSO_Anterior"
                Mod_DataBase.ModSub_CopiaTabela(lblEquip.Text & "_Config", dblProtheus, dblProtheus, varPath, varFileNameMDB & ".wbs", strConfigAnterior)
                Mod_DataBase.ModSub_CopiaTabela(lblEquip.Text & "_NOMEPROCESSO", dblProtheus, dblProtheus, varPath, varFileNameMDB & ".wbs", strNomeProcessoAnterior)
            End If

            ' Both templates come from gdbConst, which must already be open before this method
            ' runs.
            Mod_DataBase.ModSub_CopiaTabela(StringModelModbus, gdbConst, dblProtheus, varPath, varFileNameMDB & ".wbs", StringModelModbus)
            Mod_DataBase.ModSub_CopiaTabela(StringModelConfig, gdbConst, dblProtheus, varPath, varFileNameMDB & ".wbs", StringModelConfig)

            ' For each old config row, the new config row with the same Mnemonico gets the old
            ' Valor. Old mnemonics without a match are dropped, and new rows without an old match
            ' keep their template value. Single quotes are doubled so that "O'K" becomes the
            ' literal 'O''K'.
            rstConfigColName = dblProtheus.OpenRecordset(strConfigAnterior, RecordsetTypeEnum.dbOpenDynaset)
            If Not rstConfigColName.EOF Then
                rstConfigColName.MoveFirst()
                Do While Not rstConfigColName.EOF
                    strModelName = "Select * From [" & StringModelConfig & "] Where Mnemonico = '" & Replace(rstConfigColName.Fields("Mnemonico").Value & "", "'", "''") & "'"
                    RstConfigModel = dblProtheus.OpenRecordset(strModelName, RecordsetTypeEnum.dbOpenDynaset)
                    If Not RstConfigModel.EOF Then
                        RstConfigModel.Edit()
                        RstConfigModel.Fields("Valor").Value = rstConfigColName.Fields("Valor").Value
                        RstConfigModel.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    End If
                    RstConfigModel.Close()
                    rstConfigColName.MoveNext()
                Loop
            End If
            rstConfigColName.Close()

            ' This runs after the Valor carry-over, so these writes override any copied values.
            ' The values from the 36/37 reader go through the FREQV2 writer, and those from the
            ' 38/39 reader go through the FREQV1 writer.
            If intEqId = 36 Or intEqId = 37 Then
                ResultBool = Mod_WMT305.MDBFunInt_Atualiza_FREQV2_WMT305(dblProtheus, StringModelConfig, intControleSAIDA1, intControleSAIDA2, intTIPOCURVA, intTIPOCURVOU2)
            Else
                If intEqId = 38 Or intEqId = 39 Then
                    ResultBool = Mod_WMT305.MDBFunInt_Atualiza_FREQV1_WMT305(dblProtheus, StringModelConfig, intControleSAIDA1_VALUE, intControleSaida2_Value, intControleSAIDA1_DESCRICAO, intControleSaida2_DESCRICAO, intTIPOCURVA, intTIPOCURVOU2)
                End If
            End If

            ''Adicionar no Equipamento: NomeProcesso
            gdbBranco = DAODBEngine_definst.OpenDatabase(gstrAppPathDB & "Branco.mdb")
            Dim StringModelNomeProcesso As String
            StringModelNomeProcesso = ModelName & "_NOMEPROCESSO"
            Mod_DataBase.ModSub_CopiaTabela(StringModelNomeProcesso, gdbBranco, dblProtheus, varPath, varFileNameMDB & ".wbs", StringModelNomeProcesso)
            gdbBranco.Close()
            ' Process names are carried over the same way as the config values, matched on CURVA
            ' this time.
            rstDataBranco = dblProtheus.OpenRecordset(strNomeProcessoAnterior, RecordsetTypeEnum.dbOpenDynaset)
            If Not rstDataBranco.EOF Then
                rstDataBranco.MoveFirst()
                Do While Not rstDataBranco.EOF
                    strModelName = "Select * From [" & StringModelNomeProcesso & "] Where CURVA = '" & Replace(rstDataBranco.Fields("CURVA").Value & "", "'", "''") & "'"
                    RstNomeProcesso = dblProtheus.OpenRecordset(strModelName, RecordsetTypeEnum.dbOpenDynaset)
                    If Not RstNomeProcesso.EOF Then
                        RstNomeProcesso.Edit()
                        RstNomeProcesso.Fields("NOMEPROCESSO").Value = rstDataBranco.Fields("NOMEPROCESSO").Value
                        RstNomeProcesso.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    End If
                    RstNomeProcesso.Close()
                    rstDataBranco.MoveNext()
                Loop
            End If

            rstDataBranco.Close()
            ' The renamed backups exist only when the model name did not change, so they are
            ' deleted only then.
            If lblEquip.Text = ModelName Then
                Mod_DataBase.ModSub_DeletaTabela(dblProtheus, strConfigAnterior)
                Mod_DataBase.ModSub_DeletaTabela(dblProtheus, strNomeProcessoAnterior)
            End If

            ''Atualizando equipamento
            Rst = dblProtheus.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)
            Rst.Edit()
            Rst.Fields("Nome").Value = ModelName
            Rst.Fields("Descricao").Value = ModelDescricao
            Rst.Fields("Versao").Value = intVersaoNova
            Rst.Fields("EqId").Value = pintID
            Rst.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            Rst.Close()

            dblProtheus.Close()
            fun_ConversorConfiguracao = True
            Exit Function

        Catch ex As Exception
            ' Each close has its own Try because either database may be unopened, already closed
            ' or Nothing at this point. The result stays False.
            MsgBox("Erro Fatal! Não é possível prosseguir com o processo de conversão de configuração.", MsgBoxStyle.Critical)
            Try
                dblProtheus.Close()
            Catch
            End Try
            Try
                gdbBranco.Close()
            Catch
            End Try
        End Try
' Early exits through GoTo land here with the result still False.
FimProc:
    End Function

    Private Sub cmdConverterToWMT306_V2_Click(sender As Object, e As EventArgs) Handles cmdConverterToWMT306_V2.Click
        Dim ResultOpen As Boolean
        Dim pintID As Integer

        ' Id 39 follows the same flow as the other three convert buttons.
        pintID = 39                             'Modelo WMT306 Version 2
        ResultOpen = fun_ConversorConfiguracao(pintID)

        If ResultOpen = True Then
            MsgBox("Arquivo convertido com sucesso!", MsgBoxStyle.Information)
            sub_AbrirConfigWMT305_WMT306(txtFileOpened.Text)
        Else
            'Converção mal sucedida!
        End If
    End Sub
End Class
