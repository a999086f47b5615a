' Converts a chosen .his file, opened as a DAO database, into an Excel workbook or an HTML file.
' The user first picks the source with the open button, which fills txtFileOpened and enables the
' export button; the export button then asks for a target path and runs Jet SELECT INTO queries
' against the source. Both handlers clear the result text and exported path before starting. On
' load the captions are taken from GetStrings offset by gintLanguage, and on close the main form's
' export menu item and toolbar button are passed back to frmMain.
Option Strict Off
Imports DAO.DBEngine

Public Class frmExportToExcel
#Region " Sub's "
    ''' <summary>
    ''' Makes the form an MDI child of the frmMain default instance and shows that main window.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub
#End Region

    Private Sub cmbAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAbrir.Click
        Dim strName As String = ""
        Dim objOpenDialog As New OpenFileDialog

        Try
            ' Export stays disabled until a file is confirmed, so a cancelled pick leaves nothing
            ' to export.
            txtFileExported.Text = ""
            cmdExport.Enabled = False
            lblResultado.Text = ""

            objOpenDialog.InitialDirectory = gstrAppPath & "Working"
            objOpenDialog.Filter = "Files (*.his)|*.his"
            objOpenDialog.FilterIndex = 2
            objOpenDialog.RestoreDirectory = True
            objOpenDialog.Title = GetStrings(115 + gintLanguage) ' "Selecione o Arquivo a ser aberto"

            If objOpenDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                strName = objOpenDialog.FileName
                txtFileOpened.Text = strName
                cmdExport.Enabled = True
            Else

                txtFileOpened.Text = ""
            End If
        Catch ex As Exception
            MsgBox(GetStrings(116 + gintLanguage), MsgBoxStyle.Information) 'I/O error reading file!
        End Try

    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click

        ' Kept outside the Try so the Catch block can close a database that was opened before the
        ' failure.
        Dim objMacrosdb As DAO.Database = Nothing

        Dim strF1 As String = ""
        Dim strF2 As String = ""
        Dim strFname1 As String = ""
        Dim strFname2 As String = ""
        Dim pastaint() As String
        Dim stringexport As String = ""
        Dim blnExist As Boolean = False
        Dim posfinal As Integer = 0
        Dim objSavedialog As New SaveFileDialog
        Try
            txtFileExported.Text = ""
            lblResultado.Text = ""
            objSavedialog.InitialDirectory = gstrAppPath & "Working"
            objSavedialog.Filter = "MS Excel(*.xls)|*.xls"
            objSavedialog.Title = "Exportar Dados"

            If objSavedialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                stringexport = objSavedialog.FileName

                If txtFileOpened.Text.Length > 0 Then

                    objMacrosdb = UpgradeSupport.DAODBEngine_definst.OpenDatabase(txtFileOpened.Text.Trim)
                    strF1 = stringexport
                    ' Dir returns the bare file name only when the target exists; comparing it
                    ' case-insensitively with the last path segment detects an existing file to
                    ' delete first. For example, "C:\Work\out.xls" that exists gives "out.xls" on
                    ' both sides, so it is killed; if it is absent, Dir gives "" and nothing is
                    ' deleted.
                    strFname1 = Dir(strF1)

                    pastaint = stringexport.Split("\")

                    posfinal = pastaint.GetUpperBound(0)
                    strFname2 = pastaint(posfinal)

                    If StrComp(strFname1, strFname2, vbTextCompare) = 0 Then
                        Kill(strF1)
                    End If


                    Dim strSql1 As String = ""
                    Dim lngCount As Integer = 0
                    Dim lngCount1 As Integer = 0

                    Dim intTempID As Integer = 0
                    Dim strTempEqui As String = ""
                    Call Sub_GetIDandNomeEqui(intTempID, strTempEqui)

                    Dim strTableName As String = ""
                    Dim intCount As Object
                    intCount = objMacrosdb.TableDefs.Count
                    ' Picks the first table whose name contains an underscore, because splitting
                    ' on "_" then yields more than one part. For example, "Dados_1" splits into
                    ' two parts, giving posfinal = 1, so it is chosen.
                    For lngCount = 0 To objMacrosdb.TableDefs.Count - 1
                        pastaint = objMacrosdb.TableDefs(lngCount).Name.Split("_")
                        posfinal = pastaint.GetUpperBound(0)
                        If posfinal > 0 Then
                            strTableName = objMacrosdb.TableDefs(lngCount).Name
                            Exit For
                        End If
                    Next
                    ' With no matching table, the database is closed before leaving, because the
                    ' Catch block is not reached on this path.
                    If strTableName.Length = 0 Then
                        MsgBox(GetStrings(269 + gintLanguage), vbInformation)
                        objMacrosdb.Close()
                        Exit Sub
                    End If

                    ' The directory and file name are needed separately because the HTML export
                    ' names its target as a folder database plus a file table.
                    Dim objFIleInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(stringexport)

                    Dim strDirName As String = objFIleInfo.DirectoryName
                    Dim strFileName As String = objFIleInfo.Name
                    Dim strExtension As String = objFIleInfo.Extension

                    Select Case objSavedialog.FilterIndex
                        Case 1
                            ' Counts the distinct Sequencia values by walking the recordset, since
                            ' a dynaset's RecordCount is not reliable before a MoveLast.
                            lngCount1 = 0
                            strSql1 = "SELECT DISTINCT Sequencia FROM [" & strTableName & "] ;"
                            Dim objrs1 As DAO.Recordset = objMacrosdb.OpenRecordset(strSql1, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If Not objrs1.EOF Then
                                While Not objrs1.EOF
                                    lngCount1 += 1
                                    objrs1.MoveNext()
                                End While
                            End If
                            objrs1.Close()

                            ' Writes one worksheet per value from 1 up to the count, with rows
                            ' whose Sequencia equals that number. For example, distinct values
                            ' {1,2,3} give sheets Sequencia_1 to Sequencia_3, but distinct values
                            ' {1,2,5} still give a count of 3 and query for 1, 2 and 3.
                            For lngCount = 1 To lngCount1
                                strSql1 = "SELECT * INTO [Excel 8.0;Database=" & stringexport _
                                 & "].[Sequencia_" & lngCount & "] FROM [" & strTableName & "] WHERE Sequencia = " & lngCount & " ;"
                                objMacrosdb.Execute(strSql1)
                            Next
                        Case 2

                            ' Exports the whole table through the Jet HTML ISAM, using the folder
                            ' as the database and the file name as the table.
                            strSql1 = "SELECT * INTO [HTML Export;Database=" & strDirName _
                            & "]." & strFileName & " FROM [" & strTableName & "] ;"
                            objMacrosdb.Execute(strSql1)
                    End Select
                    txtFileExported.Text = stringexport
                    lblResultado.Text = GetStrings(118 + gintLanguage) ' "Conversão feita com sucesso"
                    objMacrosdb.Close()
                End If

            End If

        Catch ex As Exception
            ' Closes the database while ignoring any secondary error, so the user sees only the
            ' export message.
            If objMacrosdb IsNot Nothing Then
                Try
                    objMacrosdb.Close()
                Catch
                End Try
            End If
            ' The message depends on which export branch the save dialog's filter index selected.
            Select Case objSavedialog.FilterIndex
                Case 1
                    MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information) '"Erro ao gravar arquivo!"
                Case 2
                    MsgBox("O arquivo não pode ser exportado para o formato HTML!", MsgBoxStyle.Information)
            End Select

        End Try
    End Sub

    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSair.Click
        Me.Close()
    End Sub


    Private Sub frmExportToExcel_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With frmMain
            ' Hands frmMain the export menu item and its toolbar button with True flags so the
            ' main form can update them once this window is gone.
            Call .sub_AjustaMenuToolBar(.mnuExport, Nothing, True, Nothing, ._tbToolBar_Exportar, Nothing, True, Nothing)
        End With
    End Sub

    Private Sub frmExportToExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Sub_AtualizaLinguaFrmExportToExcel()
    End Sub

    Public Sub Sub_AtualizaLinguaFrmExportToExcel()
        cmbAbrir.Text = GetStrings(111 + gintLanguage) ' "Abrir"
        cmdExport.Text = GetStrings(112 + gintLanguage) ' "Exportar"
        cmdSair.Text = GetStrings(113 + gintLanguage) ' "Sair"
        ' The window title stays the fixed text "Exportar" and is not taken from the language
        ' table like the button captions are.
        Me.Text = String.Format("{0}", "Exportar")
    End Sub

    Private Sub lblResultado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblResultado.Click

    End Sub

    Private Sub txtFileOpened_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileOpened.TextChanged

    End Sub
End Class
