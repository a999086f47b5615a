' Keeps the per-model log tables and a user registry behind one password-gated form. The typed
' password chooses one of two layouts and sets the level given to users registered afterwards.
' Each *ADLog method opens the Jet database at strADLogDBPath through gdbADLog (WUC401_ADLog only
' for xmType 12 to 15). It finds the row of its table whose Serial equals its serial argument,
' overwrites it or appends one, and stamps "Responsável" with the name stored by the last
' successful verificarCadastro. Registration, listing, removal and login each open Users.mdb
' beside the executable through gdbUsers, keeping passwords only as SenhaCifrada's salted PBKDF2
' text. cmdExport_Click copies the plain tables of the chosen log file into a new .xls workbook.
Option Compare Text

Imports DAO

Public Class frmADLogger

    ''' <summary>
    ''' Set only by a successful verificarCadastro. Every *ADLog method joins loggedNome and
    ''' loggedSobrenome into "Responsável". Before any login both are Nothing, and VB's &amp; treats
    ''' Nothing as an empty string, so the stored name is a single space.
    ''' </summary>
    Public loggedUser, loggedNome, loggedSobrenome As String
    ''' <summary>
    ''' Copied from the Level column of the user who last logged in. This form writes Level only
    ''' from managerLevel, so rows it creates hold 0 or 1; rows from elsewhere may hold other
    ''' values.
    ''' </summary>
    Public loggedLevel As Byte
    ''' <summary>
    ''' Set to 1 or 0 by btnConfirmar_Click depending on which fixed password was accepted. It is
    ''' written as the Level of every user btnCadastrar_Click registers afterwards. As a Byte it
    ''' starts at 0 until a password is accepted.
    ''' </summary>
    Private managerLevel As Byte

    ''' <summary>
    ''' Returns the form to its small 224×160 password layout with the entry box empty and the
    ''' management group hidden. btnConfirmar_Click enlarges the form only after a password is
    ''' accepted.
    ''' </summary>
    Private Sub frmADLogger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = New Size(224, 160)
        Me.CenterToScreen()
        txtSenhaADLogger.Text = ""
        gbADLogger.Visible = False
        gbSenhaADLogger.Visible = True
    End Sub

    Private Sub btnConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmar.Click
        ' Option Compare Text at the top of the file makes both equality tests case-insensitive.
        ' The first fixed value opens the taller layout, which shows the log-database group, and
        ' sets managerLevel to 1. The second opens a shorter layout without that group and sets
        ' managerLevel to 0.
        If txtSenhaADLogger.Text = "<ADMIN_PASSWORD>" Then
            gbBancoADLog.Visible = True
            ' The size is set before CenterToScreen so that centring uses the enlarged form, not
            ' the small password layout.
            Me.Size = New Size(650, 470)
            Me.CenterToScreen()
            gbSenhaADLogger.Visible = False
            gbADLogger.Visible = True
            lbInfo.Text = ""
            ' txtFileOpened is the source cmdExport_Click opens, so in this layout an export can
            ' start from the remembered path without browsing first.
            txtFileOpened.Text = strADLogDBPath
            ' The registration boxes are emptied on every successful unlock, so text left from an
            ' earlier session cannot be registered by accident.
            txtNome.Text = ""
            txtSobrenome.Text = ""
            txtUser.Text = ""
            txtSenha.Text = ""
            managerLevel = 1
            ' Fills lbUsers. btnRemover_Click later parses the selected entry to find which user
            ' to delete.
            RefreshUserList()
        ElseIf txtSenhaADLogger.Text = "<OPERATOR_PASSWORD>" Then
            gbBancoADLog.Visible = False
            Me.Size = New Size(650, 350)
            Me.CenterToScreen()
            gbSenhaADLogger.Visible = False
            gbADLogger.Visible = True
            lbInfo.Text = ""
            ' Only the box is blanked. strADLogDBPath is untouched, so the logging methods keep
            ' writing to the remembered file in this layout too.
            txtFileOpened.Text = ""
            txtNome.Text = ""
            txtSobrenome.Text = ""
            txtUser.Text = ""
            txtSenha.Text = ""
            ' Users registered while the form was opened with this password get Level 0.
            managerLevel = 0
            RefreshUserList()
        Else
            ' A wrong password leaves the small layout in place and keeps the typed text, so the
            ' user can correct it.
            MessageBox.Show("Senha inválida!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick the log database. On OK the choice goes into the path box and the global
    ''' strADLogDBPath and is then saved through frmMain.Sub_INISave(False). Cancelling the dialog
    ''' changes nothing.
    ''' </summary>
    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
        ' Search for DB
        Dim FileOpen As OpenFileDialog = New OpenFileDialog

        Try

            FileOpen.InitialDirectory = strADLogDBPath
            FileOpen.Filter = "Files (*.log)|*.log"
            FileOpen.FilterIndex = 2
            ' RestoreDirectory puts the process's current directory back when the dialog closes,
            ' so browsing here does not shift relative paths used elsewhere in the program.
            FileOpen.RestoreDirectory = True
            FileOpen.Title = "Selecionar o banco de dados ADLog"

            ' ShowDialog(Me) makes the dialog modal to this form; only the OK result is acted on.
            If FileOpen.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                ' Update txtFileOpened textbox
                txtFileOpened.Text = FileOpen.FileName
                ' Every *ADLog method reads only this global, never the text box, so the very next
                ' log call opens the newly chosen file.
                strADLogDBPath = txtFileOpened.Text

                ' Save .ini file
                frmMain.Sub_INISave(False)
                lbInfo.Text = "Arquivo selecionado!"

            End If

        Catch ex As Exception
            ' Any exception from the dialog, the settings save or the label update ends here. The
            ' status label then keeps whatever it showed before.
            MsgBox("Não foi possível selecionar o arquivo!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Forgets the log path in three places: the box, the global and, through Sub_INISave, the
    ''' saved settings. The file itself is not deleted.
    ''' </summary>
    Private Sub cmdLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpar.Click
        txtFileOpened.Text = ""
        strADLogDBPath = String.Empty
        frmMain.Sub_INISave(False)
        lbInfo.Text = "O caminho foi apagado!"
    End Sub

    ''' <summary>
    ''' Copies each table with no attribute flags from the database named in txtFileOpened into one
    ''' new .xls workbook, one sheet per table. It opens the text box path, not strADLogDBPath, and
    ''' reuses the global gdbADLog handle. Finally always tries to close that handle.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click

        Dim FileSave As SaveFileDialog = New SaveFileDialog
        Dim file As String = ""
        Dim fileTmp As String = ""
        Dim folder As String = ""
        Dim i As Integer = 0
        ' tbl serves only as the loop variable; the instance created here is replaced on the first
        ' pass of the loop.
        Dim tbl As TableDef = New TableDef

        Try

            ' The save dialog starts from the log path and offers only the .xls filter.
            FileSave.InitialDirectory = strADLogDBPath
            FileSave.Filter = "MS Excel(*.xls)|*.xls"
            FileSave.Title = "Exportar dados do database ADLog para o Excel"

            If FileSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                ' Checked only after a target has been chosen. With an empty box nothing is
                ' opened, but Finally still calls gdbADLog.Close. Any error from that call is
                ' swallowed.
                If txtFileOpened.Text.Length > 0 Then
                    ' Open database
                    gdbADLog = DAODBEngine_definst.OpenDatabase(txtFileOpened.Text.Trim)

                    Dim fileName As String = FileSave.FileName
                    file = fileName
                    ' Dir returns just the file name when the target exists and an empty string
                    ' when it does not. For C:\out\report.xls that exists, Dir gives "report.xls",
                    ' folderArray(2) is "report.xls", and StrComp returns 0. Only an existing
                    ' target is deleted.
                    fileTmp = Dir(file)
                    Dim folderArray() As String = fileName.Split(New Char() {"\"c})
                    i = folderArray.GetUpperBound(0)
                    folder = folderArray(i)
                    If StrComp(fileTmp, folder, CompareMethod.Text) = 0 Then
                        ' SELECT ... INTO creates a new table in the workbook. Deleting the old
                        ' file first keeps sheets from an earlier export from clashing with the
                        ' new ones.
                        Kill(file)
                    End If

                    ' Export .log to .xls
                    For Each tbl In gdbADLog.TableDefs
                        ' Attributes = 0 means no flags are set. System tables and attached tables
                        ' carry flags and are skipped; only local user tables are copied.
                        If tbl.Attributes = 0 Then
                            ' The bracketed connect prefix makes Jet treat the target as a table
                            ' inside the workbook at the chosen path, and that table becomes a
                            ' sheet with the source table's name. The brackets around the name let
                            ' table names with spaces work.
                            gdbADLog.Execute("SELECT * INTO [Excel 8.0;Database=" & file & "].[" & tbl.Name & "] FROM [" & tbl.Name & "];")
                        End If
                    Next

                    ' Shown only when every statement ran. A failure in one SELECT INTO jumps to
                    ' the catch, and sheets already written stay in the workbook.
                    lbInfo.Text = "Arquivo exportado!"

                Else
                    MsgBox("Nenhum banco foi selecionado!", MsgBoxStyle.Information)
                    lbInfo.Text = ""
                End If

            End If

        Catch ex As Exception
            ' Covers any failure: opening the source, deleting the old workbook, or any copy
            ' statement. The status label is cleared so no stale success text remains.
            MsgBox("Houve um problema ao exportar o banco selecionado para o Excel!", MsgBoxStyle.Critical)
            lbInfo.Text = ""
        Finally
            ' Close database
            Try
                ' Has its own Try so that closing a handle that was never opened in this call
                ' cannot throw out of the handler. That happens when the dialog was cancelled or
                ' no source was set.
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Upserts one row of WUI101Log keyed by the serial p1. If a row with that Serial exists, its
    ''' columns are overwritten; otherwise a row is appended with Serial set too. p2 and p4–p15 are
    ''' integers, and p3, p16 and p17 text, each going to the column assigned beside it. Every
    ''' *ADLog method below repeats this open, find, edit-or-add, close sequence with its own table
    ''' and columns.
    ''' </summary>
    Sub WUI101_ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As Integer, ByVal p16 As String, ByVal p17 As String)

        ' Stays Nothing if OpenDatabase or OpenRecordset throws. The IsNot Nothing test in Finally
        ' relies on that.
        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Serial is an Integer, so it is concatenated unquoted; p1 = 1234 gives "... WHERE
            ' Serial = 1234". A dynaset is needed because the row is then edited or added through
            ' this same recordset.
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUI101Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            ' A newly opened dynaset sits on its first record, so EOF = False means at least one
            ' row has this serial. Edit changes only that first row; any duplicates are left
            ' alone.
            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Zero Span S Analog Curr AD").Value = p13
                rsaved.Fields("Zero PT100 Normal").Value = p14
                rsaved.Fields("Span PT100 AD").Value = p15
                rsaved.Fields("Firmware Version").Value = p16
                rsaved.Fields("Garravel Version").Value = p17
                ' Replaced on every re-log, so the row names the last person who saved this
                ' serial, not the first.
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                ' Nothing reaches the table until Update. If an assignment above throws, for
                ' example on a missing column or a value the column cannot hold, the catch runs.
                ' The pending edit is dropped when the recordset is closed in Finally.
                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                ' Only the append branch writes Serial; in the edit branch the found row already
                ' holds p1.
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Zero Span S Analog Curr AD").Value = p13
                rsaved.Fields("Zero PT100 Normal").Value = p14
                rsaved.Fields("Span PT100 AD").Value = p15
                rsaved.Fields("Firmware Version").Value = p16
                rsaved.Fields("Garravel Version").Value = p17
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                ' Update on a new record saves it as a whole. As with Edit, a throw before this
                ' line leaves no partial row.
                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' One message covers every step from opening the file to Update. This Sub reports only
            ' through message boxes and returns nothing to its caller.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                ' The recordset is closed before its database. Both closes share one Try whose
                ' errors are ignored, so Finally never throws out of the method.
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Same upsert as WUI101_ADLog, with identical column names and argument order, written to
    ''' WMT305Log.
    ''' </summary>
    Sub WMT305_ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As Integer, ByVal p16 As String, ByVal p17 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WMT305Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Zero Span S Analog Curr AD").Value = p13
                rsaved.Fields("Zero PT100 Normal").Value = p14
                rsaved.Fields("Span PT100 AD").Value = p15
                rsaved.Fields("Firmware Version").Value = p16
                rsaved.Fields("Garravel Version").Value = p17
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Zero Span S Analog Curr AD").Value = p13
                rsaved.Fields("Zero PT100 Normal").Value = p14
                rsaved.Fields("Span PT100 AD").Value = p15
                rsaved.Fields("Firmware Version").Value = p16
                rsaved.Fields("Garravel Version").Value = p17
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Upserts into WUC711Log with 32 arguments. p13 through p28 fill "Span Curr 20mA AD C1" to
    ''' "C16" in order, so channel n takes p(12+n); for example, C5 gets p17. p29 and p30 fill the
    ''' PT100 pair, and p31 and p32 the version strings.
    ''' </summary>
    Sub WUC711_ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, _
                ByVal p15 As Integer, ByVal p16 As Integer, ByVal p17 As Integer, ByVal p18 As Integer, ByVal p19 As Integer, ByVal p20 As Integer, _
                ByVal p21 As Integer, ByVal p22 As Integer, ByVal p23 As Integer, ByVal p24 As Integer, ByVal p25 As Integer, ByVal p26 As Integer, ByVal p27 As Integer, _
                ByVal p28 As Integer, ByVal p29 As Integer, ByVal p30 As Integer, ByVal p31 As String, ByVal p32 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUC711Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            ' Both branches must list the same columns. A column added to only one would stay
            ' unset either on new serials or on re-logged ones.
            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                ' Unlike the 100mV models, this table has separate 88mV and 44mV zero columns,
                ' taken from p6 and p7.
                rsaved.Fields("Zero 88mV").Value = p6
                rsaved.Fields("Zero 44mV").Value = p7
                rsaved.Fields("Span 44mV AD").Value = p8
                rsaved.Fields("Span 88mV AD").Value = p9
                rsaved.Fields("Span 10V AD").Value = p10
                rsaved.Fields("Span 5V AD").Value = p11
                rsaved.Fields("Zero Curr 20mA AD C1").Value = p12
                rsaved.Fields("Span Curr 20mA AD C1").Value = p13
                rsaved.Fields("Span Curr 20mA AD C2").Value = p14
                rsaved.Fields("Span Curr 20mA AD C3").Value = p15
                rsaved.Fields("Span Curr 20mA AD C4").Value = p16
                rsaved.Fields("Span Curr 20mA AD C5").Value = p17
                rsaved.Fields("Span Curr 20mA AD C6").Value = p18
                rsaved.Fields("Span Curr 20mA AD C7").Value = p19
                rsaved.Fields("Span Curr 20mA AD C8").Value = p20
                rsaved.Fields("Span Curr 20mA AD C9").Value = p21
                rsaved.Fields("Span Curr 20mA AD C10").Value = p22
                rsaved.Fields("Span Curr 20mA AD C11").Value = p23
                rsaved.Fields("Span Curr 20mA AD C12").Value = p24
                rsaved.Fields("Span Curr 20mA AD C13").Value = p25
                rsaved.Fields("Span Curr 20mA AD C14").Value = p26
                rsaved.Fields("Span Curr 20mA AD C15").Value = p27
                rsaved.Fields("Span Curr 20mA AD C16").Value = p28
                rsaved.Fields("Zero PT100 Normal C1").Value = p29
                rsaved.Fields("Span PT100 AD").Value = p30
                rsaved.Fields("Firmware Version").Value = p31
                rsaved.Fields("Garravel Version").Value = p32
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 88mV").Value = p6
                rsaved.Fields("Zero 44mV").Value = p7
                rsaved.Fields("Span 44mV AD").Value = p8
                rsaved.Fields("Span 88mV AD").Value = p9
                rsaved.Fields("Span 10V AD").Value = p10
                rsaved.Fields("Span 5V AD").Value = p11
                rsaved.Fields("Zero Curr 20mA AD C1").Value = p12
                rsaved.Fields("Span Curr 20mA AD C1").Value = p13
                rsaved.Fields("Span Curr 20mA AD C2").Value = p14
                rsaved.Fields("Span Curr 20mA AD C3").Value = p15
                rsaved.Fields("Span Curr 20mA AD C4").Value = p16
                rsaved.Fields("Span Curr 20mA AD C5").Value = p17
                rsaved.Fields("Span Curr 20mA AD C6").Value = p18
                rsaved.Fields("Span Curr 20mA AD C7").Value = p19
                rsaved.Fields("Span Curr 20mA AD C8").Value = p20
                rsaved.Fields("Span Curr 20mA AD C9").Value = p21
                rsaved.Fields("Span Curr 20mA AD C10").Value = p22
                rsaved.Fields("Span Curr 20mA AD C11").Value = p23
                rsaved.Fields("Span Curr 20mA AD C12").Value = p24
                rsaved.Fields("Span Curr 20mA AD C13").Value = p25
                rsaved.Fields("Span Curr 20mA AD C14").Value = p26
                rsaved.Fields("Span Curr 20mA AD C15").Value = p27
                rsaved.Fields("Span Curr 20mA AD C16").Value = p28
                rsaved.Fields("Zero PT100 Normal C1").Value = p29
                rsaved.Fields("Span PT100 AD").Value = p30
                rsaved.Fields("Firmware Version").Value = p31
                rsaved.Fields("Garravel Version").Value = p32
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Upsert into WUC201Log. Its columns match WUI101_ADLog except that p13 goes to "Span S Analog
    ''' Curr 1" instead of "Zero Span S Analog Curr AD".
    ''' </summary>
    Sub WUC201_ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As Integer, ByVal p16 As String, ByVal p17 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUC201Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)
            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Span S Analog Curr 1").Value = p13
                rsaved.Fields("Zero PT100 Normal").Value = p14
                rsaved.Fields("Span PT100 AD").Value = p15
                rsaved.Fields("Firmware Version").Value = p16
                rsaved.Fields("Garravel Version").Value = p17
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Span S Analog Curr 1").Value = p13
                rsaved.Fields("Zero PT100 Normal").Value = p14
                rsaved.Fields("Span PT100 AD").Value = p15
                rsaved.Fields("Firmware Version").Value = p16
                rsaved.Fields("Garravel Version").Value = p17
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Like WUC201_ADLog, with one extra "Span S Analog Curr 2" column at p14. That extra column
    ''' moves the PT100 pair to p15 and p16 and the version strings to p17 and p18. A caller built
    ''' for WUC201's order would shift every later value by one.
    ''' </summary>
    Sub WUC211_ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As Integer, ByVal p16 As Integer, ByVal p17 As String, ByVal p18 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUC211Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)
            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Span S Analog Curr 1").Value = p13
                rsaved.Fields("Span S Analog Curr 2").Value = p14
                rsaved.Fields("Zero PT100 Normal").Value = p15
                rsaved.Fields("Span PT100 AD").Value = p16
                rsaved.Fields("Firmware Version").Value = p17
                rsaved.Fields("Garravel Version").Value = p18
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Span S Analog Curr 1").Value = p13
                rsaved.Fields("Span S Analog Curr 2").Value = p14
                rsaved.Fields("Zero PT100 Normal").Value = p15
                rsaved.Fields("Span PT100 AD").Value = p16
                rsaved.Fields("Firmware Version").Value = p17
                rsaved.Fields("Garravel Version").Value = p18
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Upsert into WMB101Log with 13 arguments and its own column set. p4–p11 fill the input and
    ''' output columns in the order assigned below, and p12 and p13 the version strings.
    ''' </summary>
    Sub WMB101_ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As String, ByVal p13 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WMB101Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                ' Column names here include accented letters; each Fields name must be spelled as
                ' in the table, or the lookup throws and the catch reports the error.
                rsaved.Fields("Zero Entrada Tensão AD").Value = p4
                rsaved.Fields("1mA Entrada Corrente").Value = p5
                rsaved.Fields("Saída Tensão").Value = p6
                rsaved.Fields("Span Entrada Curr 20mA AD").Value = p7
                rsaved.Fields("Span Entrada Curr 4mA AD").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Saída Corrente").Value = p11
                rsaved.Fields("Firmware Version").Value = p12
                rsaved.Fields("Garravel Version").Value = p13
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero Entrada Tensão AD").Value = p4
                rsaved.Fields("1mA Entrada Corrente").Value = p5
                rsaved.Fields("Saída Tensão").Value = p6
                rsaved.Fields("Span Entrada Curr 20mA AD").Value = p7
                rsaved.Fields("Span Entrada Curr 4mA AD").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Saída Corrente").Value = p11
                rsaved.Fields("Firmware Version").Value = p12
                rsaved.Fields("Garravel Version").Value = p13
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Upsert into WUI211_16V2Log with 38 arguments. As in WUI211_10V2ADLog, p16 is text and goes
    ''' to "PT100 Temp Out". p17–p32 fill "Span Curr 20mA AD C1" to "C16", so channel n takes
    ''' p(16+n); for example, C10 gets p26. The PT100 and Cu10 zero/span pairs follow in p33–p36,
    ''' then the version strings in p37 and p38.
    ''' </summary>
    Sub WUI211_16V2ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As Integer, ByVal p16 As String, ByVal p17 As Integer, ByVal p18 As Integer, ByVal p19 As Integer, ByVal p20 As Integer, ByVal p21 As Integer, ByVal p22 As Integer, ByVal p23 As Integer, ByVal p24 As Integer, ByVal p25 As Integer, ByVal p26 As Integer, ByVal p27 As Integer, ByVal p28 As Integer, ByVal p29 As Integer, ByVal p30 As Integer, ByVal p31 As Integer, ByVal p32 As Integer, ByVal p33 As Integer, ByVal p34 As Integer, ByVal p35 As Integer, ByVal p36 As Integer, ByVal p37 As String, ByVal p38 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUI211_16V2Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 88mV").Value = p6
                rsaved.Fields("Zero 44mV").Value = p7
                rsaved.Fields("Span 44mV AD").Value = p8
                rsaved.Fields("Span 88mV AD").Value = p9
                rsaved.Fields("Span 10V AD").Value = p10
                rsaved.Fields("Span 5V AD").Value = p11
                rsaved.Fields("Zero 20mA").Value = p12
                rsaved.Fields("Zero 176mV").Value = p13
                rsaved.Fields("Span 176mV AD").Value = p14
                rsaved.Fields("Span S Analog Curr AD").Value = p15
                rsaved.Fields("PT100 Temp Out").Value = p16
                rsaved.Fields("Span Curr 20mA AD C1").Value = p17
                rsaved.Fields("Span Curr 20mA AD C2").Value = p18
                rsaved.Fields("Span Curr 20mA AD C3").Value = p19
                rsaved.Fields("Span Curr 20mA AD C4").Value = p20
                rsaved.Fields("Span Curr 20mA AD C5").Value = p21
                rsaved.Fields("Span Curr 20mA AD C6").Value = p22
                rsaved.Fields("Span Curr 20mA AD C7").Value = p23
                rsaved.Fields("Span Curr 20mA AD C8").Value = p24
                rsaved.Fields("Span Curr 20mA AD C9").Value = p25
                rsaved.Fields("Span Curr 20mA AD C10").Value = p26
                rsaved.Fields("Span Curr 20mA AD C11").Value = p27
                rsaved.Fields("Span Curr 20mA AD C12").Value = p28
                rsaved.Fields("Span Curr 20mA AD C13").Value = p29
                rsaved.Fields("Span Curr 20mA AD C14").Value = p30
                rsaved.Fields("Span Curr 20mA AD C15").Value = p31
                rsaved.Fields("Span Curr 20mA AD C16").Value = p32
                rsaved.Fields("Zero PT100 Normal").Value = p33
                rsaved.Fields("Span PT100 AD").Value = p34
                rsaved.Fields("Zero Cu10 AD").Value = p35
                rsaved.Fields("Span Cu10 AD").Value = p36
                rsaved.Fields("Firmware Version").Value = p37
                rsaved.Fields("Garravel Version").Value = p38
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 88mV").Value = p6
                rsaved.Fields("Zero 44mV").Value = p7
                rsaved.Fields("Span 44mV AD").Value = p8
                rsaved.Fields("Span 88mV AD").Value = p9
                rsaved.Fields("Span 10V AD").Value = p10
                rsaved.Fields("Span 5V AD").Value = p11
                rsaved.Fields("Zero 20mA").Value = p12
                rsaved.Fields("Zero 176mV").Value = p13
                rsaved.Fields("Span 176mV AD").Value = p14
                rsaved.Fields("Span S Analog Curr AD").Value = p15
                rsaved.Fields("PT100 Temp Out").Value = p16
                rsaved.Fields("Span Curr 20mA AD C1").Value = p17
                rsaved.Fields("Span Curr 20mA AD C2").Value = p18
                rsaved.Fields("Span Curr 20mA AD C3").Value = p19
                rsaved.Fields("Span Curr 20mA AD C4").Value = p20
                rsaved.Fields("Span Curr 20mA AD C5").Value = p21
                rsaved.Fields("Span Curr 20mA AD C6").Value = p22
                rsaved.Fields("Span Curr 20mA AD C7").Value = p23
                rsaved.Fields("Span Curr 20mA AD C8").Value = p24
                rsaved.Fields("Span Curr 20mA AD C9").Value = p25
                rsaved.Fields("Span Curr 20mA AD C10").Value = p26
                rsaved.Fields("Span Curr 20mA AD C11").Value = p27
                rsaved.Fields("Span Curr 20mA AD C12").Value = p28
                rsaved.Fields("Span Curr 20mA AD C13").Value = p29
                rsaved.Fields("Span Curr 20mA AD C14").Value = p30
                rsaved.Fields("Span Curr 20mA AD C15").Value = p31
                rsaved.Fields("Span Curr 20mA AD C16").Value = p32
                rsaved.Fields("Zero PT100 Normal").Value = p33
                rsaved.Fields("Span PT100 AD").Value = p34
                rsaved.Fields("Zero Cu10 AD").Value = p35
                rsaved.Fields("Span Cu10 AD").Value = p36
                rsaved.Fields("Firmware Version").Value = p37
                rsaved.Fields("Garravel Version").Value = p38
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Same columns as WUI211_16V2ADLog up to "PT100 Temp Out", but only ten channel columns,
    ''' C1–C10 from p17–p26. The PT100 and Cu10 pairs therefore move to p27–p30 and the version
    ''' strings to p31 and p32. The table is WUI211_10V2Log.
    ''' </summary>
    Sub WUI211_10V2ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As Integer, ByVal p16 As String, ByVal p17 As Integer, ByVal p18 As Integer, ByVal p19 As Integer, ByVal p20 As Integer, ByVal p21 As Integer, ByVal p22 As Integer, ByVal p23 As Integer, ByVal p24 As Integer, ByVal p25 As Integer, ByVal p26 As Integer, ByVal p27 As Integer, ByVal p28 As Integer, ByVal p29 As Integer, ByVal p30 As Integer, ByVal p31 As String, ByVal p32 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUI211_10V2Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 88mV").Value = p6
                rsaved.Fields("Zero 44mV").Value = p7
                rsaved.Fields("Span 44mV AD").Value = p8
                rsaved.Fields("Span 88mV AD").Value = p9
                rsaved.Fields("Span 10V AD").Value = p10
                rsaved.Fields("Span 5V AD").Value = p11
                rsaved.Fields("Zero 20mA").Value = p12
                rsaved.Fields("Zero 176mV").Value = p13
                rsaved.Fields("Span 176mV AD").Value = p14
                rsaved.Fields("Span S Analog Curr AD").Value = p15
                rsaved.Fields("PT100 Temp Out").Value = p16
                rsaved.Fields("Span Curr 20mA AD C1").Value = p17
                rsaved.Fields("Span Curr 20mA AD C2").Value = p18
                rsaved.Fields("Span Curr 20mA AD C3").Value = p19
                rsaved.Fields("Span Curr 20mA AD C4").Value = p20
                rsaved.Fields("Span Curr 20mA AD C5").Value = p21
                rsaved.Fields("Span Curr 20mA AD C6").Value = p22
                rsaved.Fields("Span Curr 20mA AD C7").Value = p23
                rsaved.Fields("Span Curr 20mA AD C8").Value = p24
                rsaved.Fields("Span Curr 20mA AD C9").Value = p25
                rsaved.Fields("Span Curr 20mA AD C10").Value = p26
                rsaved.Fields("Zero PT100 Normal").Value = p27
                rsaved.Fields("Span PT100 AD").Value = p28
                rsaved.Fields("Zero Cu10 AD").Value = p29
                rsaved.Fields("Span Cu10 AD").Value = p30
                rsaved.Fields("Firmware Version").Value = p31
                rsaved.Fields("Garravel Version").Value = p32
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 88mV").Value = p6
                rsaved.Fields("Zero 44mV").Value = p7
                rsaved.Fields("Span 44mV AD").Value = p8
                rsaved.Fields("Span 88mV AD").Value = p9
                rsaved.Fields("Span 10V AD").Value = p10
                rsaved.Fields("Span 5V AD").Value = p11
                rsaved.Fields("Zero 20mA").Value = p12
                rsaved.Fields("Zero 176mV").Value = p13
                rsaved.Fields("Span 176mV AD").Value = p14
                rsaved.Fields("Span S Analog Curr AD").Value = p15
                rsaved.Fields("PT100 Temp Out").Value = p16
                rsaved.Fields("Span Curr 20mA AD C1").Value = p17
                rsaved.Fields("Span Curr 20mA AD C2").Value = p18
                rsaved.Fields("Span Curr 20mA AD C3").Value = p19
                rsaved.Fields("Span Curr 20mA AD C4").Value = p20
                rsaved.Fields("Span Curr 20mA AD C5").Value = p21
                rsaved.Fields("Span Curr 20mA AD C6").Value = p22
                rsaved.Fields("Span Curr 20mA AD C7").Value = p23
                rsaved.Fields("Span Curr 20mA AD C8").Value = p24
                rsaved.Fields("Span Curr 20mA AD C9").Value = p25
                rsaved.Fields("Span Curr 20mA AD C10").Value = p26
                rsaved.Fields("Zero PT100 Normal").Value = p27
                rsaved.Fields("Span PT100 AD").Value = p28
                rsaved.Fields("Zero Cu10 AD").Value = p29
                rsaved.Fields("Span Cu10 AD").Value = p30
                rsaved.Fields("Firmware Version").Value = p31
                rsaved.Fields("Garravel Version").Value = p32
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Same columns and argument order as WUI101_ADLog, written to WUI301Log.
    ''' </summary>
    Sub WUI301_ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As Integer, ByVal p16 As String, ByVal p17 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUI301Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Zero Span S Analog Curr AD").Value = p13
                rsaved.Fields("Zero PT100 Normal").Value = p14
                rsaved.Fields("Span PT100 AD").Value = p15
                rsaved.Fields("Firmware Version").Value = p16
                rsaved.Fields("Garravel Version").Value = p17
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 100mV").Value = p6
                rsaved.Fields("Zero Curr 0mA").Value = p7
                rsaved.Fields("Zero Curr 4mA").Value = p8
                rsaved.Fields("Span 10V AD").Value = p9
                rsaved.Fields("Span 5V AD").Value = p10
                rsaved.Fields("Span 100mV AD").Value = p11
                rsaved.Fields("Span Curr 20mA AD").Value = p12
                rsaved.Fields("Zero Span S Analog Curr AD").Value = p13
                rsaved.Fields("Zero PT100 Normal").Value = p14
                rsaved.Fields("Span PT100 AD").Value = p15
                rsaved.Fields("Firmware Version").Value = p16
                rsaved.Fields("Garravel Version").Value = p17
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Upsert into WTC211Log for five channels, C0 to C4. The arguments come in four blocks of
    ''' five, each ordered C0 to C4: p4–p8 zero PT100, p9–p13 span PT100, p14–p18 zero mV and
    ''' p19–p23 span mV. For example, "Span mV C2" takes p21. p24 and p25 are the version strings.
    ''' </summary>
    Sub WTC211_ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As Integer, ByVal p16 As Integer, ByVal p17 As Integer, ByVal p18 As Integer, ByVal p19 As Integer, ByVal p20 As Integer, ByVal p21 As Integer, ByVal p22 As Integer, ByVal p23 As Integer, ByVal p24 As String, ByVal p25 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WTC211Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)
            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero PT100 C0").Value = p4
                rsaved.Fields("Zero PT100 C1").Value = p5
                rsaved.Fields("Zero PT100 C2").Value = p6
                rsaved.Fields("Zero PT100 C3").Value = p7
                rsaved.Fields("Zero PT100 C4").Value = p8
                rsaved.Fields("Span PT100 C0").Value = p9
                rsaved.Fields("Span PT100 C1").Value = p10
                rsaved.Fields("Span PT100 C2").Value = p11
                rsaved.Fields("Span PT100 C3").Value = p12
                rsaved.Fields("Span PT100 C4").Value = p13
                rsaved.Fields("Zero mV C0").Value = p14
                rsaved.Fields("Zero mV C1").Value = p15
                rsaved.Fields("Zero mV C2").Value = p16
                rsaved.Fields("Zero mV C3").Value = p17
                rsaved.Fields("Zero mV C4").Value = p18
                rsaved.Fields("Span mV C0").Value = p19
                rsaved.Fields("Span mV C1").Value = p20
                rsaved.Fields("Span mV C2").Value = p21
                rsaved.Fields("Span mV C3").Value = p22
                rsaved.Fields("Span mV C4").Value = p23
                rsaved.Fields("Firmware Version").Value = p24
                rsaved.Fields("Garravel Version").Value = p25
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero PT100 C0").Value = p4
                rsaved.Fields("Zero PT100 C1").Value = p5
                rsaved.Fields("Zero PT100 C2").Value = p6
                rsaved.Fields("Zero PT100 C3").Value = p7
                rsaved.Fields("Zero PT100 C4").Value = p8
                rsaved.Fields("Span PT100 C0").Value = p9
                rsaved.Fields("Span PT100 C1").Value = p10
                rsaved.Fields("Span PT100 C2").Value = p11
                rsaved.Fields("Span PT100 C3").Value = p12
                rsaved.Fields("Span PT100 C4").Value = p13
                rsaved.Fields("Zero mV C0").Value = p14
                rsaved.Fields("Zero mV C1").Value = p15
                rsaved.Fields("Zero mV C2").Value = p16
                rsaved.Fields("Zero mV C3").Value = p17
                rsaved.Fields("Zero mV C4").Value = p18
                rsaved.Fields("Span mV C0").Value = p19
                rsaved.Fields("Span mV C1").Value = p20
                rsaved.Fields("Span mV C2").Value = p21
                rsaved.Fields("Span mV C3").Value = p22
                rsaved.Fields("Span mV C4").Value = p23
                rsaved.Fields("Firmware Version").Value = p24
                rsaved.Fields("Garravel Version").Value = p25
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Upserts into one of four tables chosen by xmType, all written with the same columns. xmType
    ''' comes first, so the serial is p1, the second argument.
    ''' </summary>
    Sub WUC401_ADLog(ByVal xmType As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As Integer, ByVal p16 As Integer, ByVal p17 As Integer, ByVal p18 As Integer, ByVal p19 As Integer, ByVal p20 As Integer, ByVal p21 As Integer, ByVal p22 As Integer, ByVal p23 As Integer, ByVal p24 As String, ByVal p25 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Value 12 selects WUC401AILog, 13 WUC401AVLog, 14 WUC401BILog and 15 WUC401BVLog. Any
            ' other value opens nothing and leaves rsaved as Nothing, so the EOF test below throws
            ' and the error message is shown. The close in Finally is then attempted on whatever
            ' gdbADLog last held, and its error is ignored.
            If xmType = 12 Then
                ' Open database
                gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
                rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUC401AILog WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)
            ElseIf xmType = 13 Then
                ' Open database
                gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
                rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUC401AVLog WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)
            ElseIf xmType = 14 Then
                ' Open database
                gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
                rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUC401BILog WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)
            ElseIf xmType = 15 Then
                ' Open database
                gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
                rsaved = gdbADLog.OpenRecordset("SELECT * FROM WUC401BVLog WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)
            End If

            ' From here on the code is shared by all four tables, so each must contain every
            ' column named below.
            If rsaved.EOF = False Then

                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 150mV").Value = p6
                rsaved.Fields("Zero 75mV").Value = p7
                rsaved.Fields("Zero 35mV").Value = p8
                rsaved.Fields("Zero Curr 20mA").Value = p9
                ' "Zero 250Vcc" and "Zero 250Vca" differ only in their last letter. p10 goes to
                ' the first and p19 to the second.
                rsaved.Fields("Zero 250Vcc").Value = p10
                rsaved.Fields("Zero 5Aca").Value = p11
                rsaved.Fields("Span 10V").Value = p12
                rsaved.Fields("Span 5V").Value = p13
                rsaved.Fields("Span 35mV").Value = p14
                rsaved.Fields("Span 75mV").Value = p15
                rsaved.Fields("Span Curr PT100 20mA").Value = p16
                rsaved.Fields("Zero PT100 75mA").Value = p17
                rsaved.Fields("Span PT100 700C").Value = p18
                rsaved.Fields("Zero 250Vca").Value = p19
                rsaved.Fields("Span 250Vca").Value = p20
                rsaved.Fields("Span 5Aca").Value = p21
                rsaved.Fields("Span S Analog Curr 1").Value = p22
                rsaved.Fields("Span S Analog Curr 2").Value = p23
                rsaved.Fields("Firmware Version").Value = p24
                rsaved.Fields("Garravel Version").Value = p25
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3
                rsaved.Fields("Zero 10V").Value = p4
                rsaved.Fields("Zero 5V").Value = p5
                rsaved.Fields("Zero 150mV").Value = p6
                rsaved.Fields("Zero 75mV").Value = p7
                rsaved.Fields("Zero 35mV").Value = p8
                rsaved.Fields("Zero Curr 20mA").Value = p9
                rsaved.Fields("Zero 250Vcc").Value = p10
                rsaved.Fields("Zero 5Aca").Value = p11
                rsaved.Fields("Span 10V").Value = p12
                rsaved.Fields("Span 5V").Value = p13
                rsaved.Fields("Span 35mV").Value = p14
                rsaved.Fields("Span 75mV").Value = p15
                rsaved.Fields("Span Curr PT100 20mA").Value = p16
                rsaved.Fields("Zero PT100 75mA").Value = p17
                rsaved.Fields("Span PT100 700C").Value = p18
                rsaved.Fields("Zero 250Vca").Value = p19
                rsaved.Fields("Span 250Vca").Value = p20
                rsaved.Fields("Span 5Aca").Value = p21
                rsaved.Fields("Span S Analog Curr 1").Value = p22
                rsaved.Fields("Span S Analog Curr 2").Value = p23
                rsaved.Fields("Firmware Version").Value = p24
                rsaved.Fields("Garravel Version").Value = p25
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' First of two passes that fill the same WBT306Log row. This pass writes "Cor Etapa 1" and the
    ''' AD/DA columns from p4–p12; WBT306_ADLogP2 writes the stage-2 columns. Whichever runs first
    ''' creates the row and the other edits it. Both overwrite "Aprovado", the version strings and
    ''' "Responsável", so those columns keep the later pass's values.
    ''' </summary>
    Sub WBT306_ADLogP1(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As String, ByVal p14 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WBT306Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            If rsaved.EOF = False Then
                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor Etapa 1").Value = p3

                rsaved.Fields("Zero AD1").Value = p4
                rsaved.Fields("Span AD1").Value = p5
                rsaved.Fields("Zero Curr 20mA").Value = p6
                rsaved.Fields("Span Curr 20mA").Value = p7
                rsaved.Fields("Saida Curr 1").Value = p8
                rsaved.Fields("Saida Curr 2").Value = p9
                ' The DA columns are filled in the order channel 1, 4, 3 from p10, p11 and p12.
                ' Callers must pass the values in that order, not by channel number.
                rsaved.Fields("Canal 1 DA").Value = p10
                rsaved.Fields("Canal 4 DA").Value = p11
                rsaved.Fields("Canal 3 DA").Value = p12

                rsaved.Fields("Firmware Version").Value = p13
                rsaved.Fields("Garravel Version").Value = p14
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor Etapa 1").Value = p3

                rsaved.Fields("Zero AD1").Value = p4
                rsaved.Fields("Span AD1").Value = p5
                rsaved.Fields("Zero Curr 20mA").Value = p6
                rsaved.Fields("Span Curr 20mA").Value = p7
                rsaved.Fields("Saida Curr 1").Value = p8
                rsaved.Fields("Saida Curr 2").Value = p9
                rsaved.Fields("Canal 1 DA").Value = p10
                rsaved.Fields("Canal 4 DA").Value = p11
                rsaved.Fields("Canal 3 DA").Value = p12

                rsaved.Fields("Firmware Version").Value = p13
                rsaved.Fields("Garravel Version").Value = p14
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Second pass over WBT306Log. p3 and p4 are both text, for "Cor Etapa 2" and "Haste", and
    ''' p5–p8 fill the XS and RS zero/span columns. When this pass creates the row, the stage-1
    ''' columns stay unset until WBT306_ADLogP1 runs for the same serial.
    ''' </summary>
    Sub WBT306_ADLogP2(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As String, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As String, ByVal p10 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WBT306Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            If rsaved.EOF = False Then
                ' Update table

                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor Etapa 2").Value = p3
                rsaved.Fields("Haste").Value = p4
                rsaved.Fields("Zero Escala XS").Value = p5
                rsaved.Fields("Span Escala XS").Value = p6
                rsaved.Fields("Zero Escala RS").Value = p7
                rsaved.Fields("Span Escala RS").Value = p8
                rsaved.Fields("Firmware Version").Value = p9
                rsaved.Fields("Garravel Version").Value = p10
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor Etapa 2").Value = p3
                rsaved.Fields("Haste").Value = p4
                rsaved.Fields("Zero Escala XS").Value = p5
                rsaved.Fields("Span Escala XS").Value = p6
                rsaved.Fields("Zero Escala RS").Value = p7
                rsaved.Fields("Span Escala RS").Value = p8
                rsaved.Fields("Firmware Version").Value = p9
                rsaved.Fields("Garravel Version").Value = p10
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Upsert into WMP511Log with 11 arguments. p4–p9 are the SP, PV and pwm zero/span pairs in
    ''' that order, and p10 and p11 the version strings.
    ''' </summary>
    Sub WMP511_ADLog(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer, ByVal p9 As Integer, ByVal p10 As String, ByVal p11 As String)

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            rsaved = gdbADLog.OpenRecordset("SELECT * FROM WMP511Log WHERE Serial = " & p1, RecordsetTypeEnum.dbOpenDynaset)

            If rsaved.EOF = False Then
                ' Update table
                rsaved.Edit()
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3


                rsaved.Fields("Zero SP AD").Value = p4
                rsaved.Fields("Span SP AD").Value = p5
                rsaved.Fields("Zero PV AD").Value = p6
                rsaved.Fields("Span PV AD").Value = p7
                rsaved.Fields("Zero pwm").Value = p8
                rsaved.Fields("Span pwm").Value = p9

                rsaved.Fields("Firmware Version").Value = p10
                rsaved.Fields("Garravel Version").Value = p11
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Append table
                rsaved.AddNew()
                rsaved.Fields("Serial").Value = p1
                rsaved.Fields("Aprovado").Value = p2
                rsaved.Fields("Cor").Value = p3


                rsaved.Fields("Zero SP AD").Value = p4
                rsaved.Fields("Span SP AD").Value = p5
                rsaved.Fields("Zero PV AD").Value = p6
                rsaved.Fields("Span PV AD").Value = p7
                rsaved.Fields("Zero pwm").Value = p8
                rsaved.Fields("Span pwm").Value = p9

                rsaved.Fields("Firmware Version").Value = p10
                rsaved.Fields("Garravel Version").Value = p11
                rsaved.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome

                rsaved.Update()

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbADLog.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub


    ''' <summary>
    ''' Registers a user in the Cadastros table of Users.mdb, once all four boxes are filled and the
    ''' user name is free. The password is stored only through SenhaCifrada. Level takes
    ''' managerLevel, so the password that unlocked the form decides the new user's level.
    ''' </summary>
    Private Sub btnCadastrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCadastrar.Click
        Dim rsaved As DAO.Recordset

        ' The texts are not trimmed, so a box holding only spaces counts as filled.
        If txtNome.Text <> "" And txtSobrenome.Text <> "" And txtUser.Text <> "" And txtSenha.Text <> "" Then
            Try

                ' Open database
                gdbUsers = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Users.mdb")
                ' The user name is wrapped in double quotes with any embedded quote doubled. A
                ' name like ab"c is sent as "ab""c" and stays one literal instead of ending the
                ' string early.
                rsaved = gdbUsers.OpenRecordset("SELECT * FROM Cadastros WHERE Usuário = " & Chr(34) & Replace(txtUser.Text, Chr(34), Chr(34) & Chr(34)) & Chr(34), RecordsetTypeEnum.dbOpenDynaset)

                ' A row with that name blocks registration. Nothing is written, and the boxes keep
                ' their text so another name can be tried.
                If rsaved.EOF = False Then
                    MsgBox("Este usuário já existe!", MsgBoxStyle.Information)
                Else

                    ' Append table
                    rsaved.AddNew()
                    ' Name and surname are stored as typed; RefreshUserList joins them with a
                    ' space for display.
                    rsaved.Fields("Nome").Value = txtNome.Text
                    rsaved.Fields("Sobrenome").Value = txtSobrenome.Text
                    rsaved.Fields("Usuário").Value = txtUser.Text
                    ' Stores the salt:hash text, never the typed password. verificarCadastro
                    ' depends on this exact format to check a login.
                    rsaved.Fields("Senha").Value = SenhaCifrada(txtSenha.Text)
                    rsaved.Fields("Level").Value = managerLevel
                    rsaved.Update()


                    ' The boxes are cleared only after a successful insert.
                    MsgBox("Cadastro efetuado com sucesso!", MsgBoxStyle.Information)
                    lbInfo.Text = ""
                    txtNome.Text = ""
                    txtSobrenome.Text = ""
                    txtUser.Text = ""
                    txtSenha.Text = ""
                End If


            Catch ex As Exception

                MsgBox("Não foi possível cadastrar um novo usuário!", MsgBoxStyle.Critical)

            Finally
                ' Close database
                Try
                    If rsaved IsNot Nothing Then rsaved.Close()
                    ' gdbUsers must be closed before RefreshUserList runs, because that method
                    ' assigns the same global. Calling it first would replace this handle without
                    ' closing it. The refresh happens whether or not registration worked.
                    gdbUsers.Close()
                Catch ex As Exception

                End Try

                ' Refresh user list
                RefreshUserList()

            End Try
        Else
            MsgBox("Preencha todos os dados cadastrais!", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds lbUsers from every Cadastros row as "Nome Sobrenome (Usuário)". btnRemover_Click
    ''' relies on that exact shape to recover the user name.
    ''' </summary>
    Private Sub RefreshUserList()

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbUsers = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Users.mdb")
            rsaved = gdbUsers.OpenRecordset("SELECT * FROM Cadastros", RecordsetTypeEnum.dbOpenDynaset)

            ' Cleared only once the database and recordset have opened. If opening fails, the
            ' previous entries stay in the list.
            lbUsers.Items.Clear()

            If rsaved.EOF = False Then
                Do Until rsaved.EOF = True
                    ' Assigning a Null column to a String throws. That stops the loop at that row,
                    ' shows the error message, and leaves the rows already added in the list.
                    Dim Nome As String = rsaved.Fields("Nome").Value
                    Dim Sobrenome As String = rsaved.Fields("Sobrenome").Value
                    Dim User As String = rsaved.Fields("Usuário").Value

                    lbUsers.Items.Add(Nome & " " & Sobrenome & " (" & User & ")")
                    rsaved.MoveNext()
                Loop
            End If

        Catch ex As Exception

            MsgBox("Não foi possível carregar a lista de usuários!", MsgBoxStyle.Critical)

        Finally
            ' Close database
            Try
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbUsers.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the user selected in lbUsers after a Yes/No confirmation, then rebuilds the list.
    ''' With nothing selected the click does nothing.
    ''' </summary>
    Private Sub btnRemover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemover.Click
        Dim rsaved As DAO.Recordset
        Dim User As String
        Dim intres As DialogResult = Nothing

        If lbUsers.SelectedIndex <> -1 Then
            intres = MessageBox.Show("Deseja realmente remover o usuário?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If intres = DialogResult.Yes Then
                ' Extract USER from USER list
                Dim itemParts() As String = lbUsers.SelectedItem.Split("(")
                User = itemParts(itemParts.GetUpperBound(0))
                Dim userParts() As String = User.Split(")")
                User = userParts(userParts.GetLowerBound(0))

                Try

                    ' Open database
                    gdbUsers = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Users.mdb")
                    ' Quoted with doubled quotes exactly as in registration, so the lookup matches
                    ' the stored name.
                    rsaved = gdbUsers.OpenRecordset("SELECT * FROM Cadastros WHERE Usuário = " & Chr(34) & Replace(User, Chr(34), Chr(34) & Chr(34)) & Chr(34), RecordsetTypeEnum.dbOpenDynaset)

                    If rsaved.EOF = False Then
                        ' Only the first matching row is deleted. With no match nothing happens
                        ' and no message is shown.
                        rsaved.Delete()
                    End If

                Catch ex As Exception

                    MsgBox("Não foi possível remover o usuário!", MsgBoxStyle.Critical)

                Finally
                    ' Close database
                    Try
                        If rsaved IsNot Nothing Then rsaved.Close()
                        ' As in registration, gdbUsers is closed before RefreshUserList assigns it
                        ' again.
                        gdbUsers.Close()
                    Catch ex As Exception

                    End Try

                    ' Refresh user list
                    RefreshUserList()

                End Try
            End If
        End If
    End Sub

    ' Stored form of a password: a salt (new and random, or the one of the stored form given) and the
    ' password's PBKDF2 hash with it, both in Base64
    Friend Shared Function SenhaCifrada(ByVal senha As String, Optional ByVal guardada As String = Nothing) As String
        ' VB array bounds are inclusive, so sal(15) holds 16 bytes.
        Dim sal(15) As Byte
        ' With no stored form, a fresh random salt is drawn. Otherwise the text before the first
        ' colon is decoded and reused, so rehashing the right password reproduces the stored form
        ' character for character. Text that is not valid Base64 there makes FromBase64String
        ' throw.
        If guardada Is Nothing Then System.Security.Cryptography.RandomNumberGenerator.Create().GetBytes(sal) Else sal = Convert.FromBase64String(Split(guardada, ":")(0))
        ' PBKDF2 with SHA-256 and 100000 iterations. Changing the iteration count, the hash or the
        ' output length would make every stored form fail to verify.
        Using pbkdf2 As New System.Security.Cryptography.Rfc2898DeriveBytes(senha, sal, 100000, System.Security.Cryptography.HashAlgorithmName.SHA256)
            ' A 16-byte salt encodes to 24 Base64 characters and the 32-byte hash to 44, so a new
            ' result is 69 characters: 24, a colon and 44.
            Return Convert.ToBase64String(sal) & ":" & Convert.ToBase64String(pbkdf2.GetBytes(32))
        End Using
    End Function

    ''' <summary>
    ''' Checks a user name and password against Users.mdb and returns True on a match. On a match it
    ''' first copies the user's login, name, surname and Level into the logged* fields read by the
    ''' *ADLog methods. An unknown user and a wrong password get the same message and False.
    ''' </summary>
    Function verificarCadastro(ByVal user As String, ByVal password As String) As Boolean

        Dim rsaved As DAO.Recordset

        Try

            ' Open database
            gdbUsers = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Users.mdb")
            rsaved = gdbUsers.OpenRecordset("SELECT * FROM Cadastros WHERE Usuário = " & Chr(34) & Replace(user, Chr(34), Chr(34) & Chr(34)) & Chr(34), RecordsetTypeEnum.dbOpenDynaset)

            ' AndAlso skips hashing when no row was found. The typed password is hashed with the
            ' salt from the stored form, and the two whole salt:hash strings are compared
            ' ordinally. Option Compare Text therefore does not make the check case-insensitive.
            If rsaved.EOF = False AndAlso String.CompareOrdinal(SenhaCifrada(password, rsaved.Fields("Senha").Value), rsaved.Fields("Senha").Value) = 0 Then
                loggedUser = rsaved.Fields("Usuário").Value
                loggedNome = rsaved.Fields("Nome").Value
                loggedSobrenome = rsaved.Fields("Sobrenome").Value
                loggedLevel = CSByte(rsaved.Fields("Level").Value)
                Return True
            Else
                ' On failure the logged* fields keep their earlier values, so a failed attempt
                ' leaves the previous user as the one stamped into new log rows.
                MsgBox("Senha incorreta ou usuário inexistente!", MsgBoxStyle.Information)
                Return False
            End If


        Catch ex As Exception
            ' Any exception, including a stored form whose salt is not valid Base64, returns False
            ' with a different message from a plain mismatch.
            MsgBox("Houve um problema ao verificar o cadastro do usuário!", MsgBoxStyle.Critical)
            Return False
        Finally
            ' Close database
            Try
                ' Finally runs after the return value is fixed, so the database is closed before
                ' the caller sees the result.
                If rsaved IsNot Nothing Then rsaved.Close()
                gdbUsers.Close()
            Catch ex As Exception

            End Try

        End Try

    End Function

End Class
