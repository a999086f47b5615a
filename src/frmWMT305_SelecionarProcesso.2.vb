' A dialog that lets the user either start a new configuration or open a stored process for the
' item selected in frmSelecEquip. The constructor fills the lookup from the WMT305_Processos table
' and enables or disables the stored-process option according to frmSelecEquip's process id.
' Choosing an entry shows it as a single row in the grid. On OK with the stored-process option
' checked, it builds a file path, closes frmSelecEquip and has frmMain open the file. Option
' Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports DAO

Public Class frmWMT305_SelecionarProcesso


  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()
    ' This runs before Load, and Load then disables the lookup again, so the Enabled values set in
    ' Sub_LoadCombobox only last until Load runs.
    Sub_LoadCombobox()


    If MGE_CheckIsFormOpened("frmSelecEquip") = True Then
      Me.Text = "Selecionar configuração SPECTRA modelo: " & frmSelecEquip.lUESelectDevice.GetColumnValue("Name")
    End If


  End Sub

  Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

    Try


      ' DialogResult is set first so a modal caller sees OK; the Catch resets it to None so the
      ' dialog stays open after a failure.
      Me.DialogResult = System.Windows.Forms.DialogResult.OK

      If optProcessoConfig.Checked = True Then
        Dim strSplit() As String = frmSelecEquip.lUESelectDevice.GetColumnValue("Name").ToString.Split("/"c)
        ' The last "/" segment names the process folder, e.g. "WMT306/ABC" gives "WMT306" here and
        ' "ABC" as the folder; a name with no "/" gives the whole name for both.
        Dim strSplit2 As String = strSplit(strSplit.GetUpperBound(0))
        Dim strType As String = ""

        Dim strFilePath As String = ""
        Dim strFileName As String = ""

        ' Because of Option Compare Text, "wmt306" also matches and selects Modbus.
        If strSplit(0).ToString = "WMT306" Or strSplit(0).ToString = "WMT306-V2" Then
          strType = "Modbus"
        Else
          strType = "Profibus"
        End If

        ' No separator is added after gstrAppPath, so it must already end with one, e.g.
        ' gstrAppPath & "WMT305_Processos\ABC\Modbus\" & Arquivo.
        strFilePath = gstrAppPath & "WMT305_Processos\" & strSplit2 & "\" & strType & "\" & lUESelectConfig.GetColumnValue("Arquivo").ToString()

        ' The name was read from frmSelecEquip above, before this Close.
        frmSelecEquip.Close()

        frmMain.Sub_OpenFileByUser(strFilePath)
      End If

      Me.Close()
    Catch ex As Exception
      Me.DialogResult = System.Windows.Forms.DialogResult.None
      MsgBox("Não foi possível abrir o processo selecionado.", MsgBoxStyle.Critical)
    End Try

  End Sub

  Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click

    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()

  End Sub


  Private Sub frmWMT305_SelecionarProcesso_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    lUESelectConfig.Enabled = False
    dgView_Processos.Enabled = False

    ' This starts in new-configuration mode, so the lookup and grid stay disabled until the user
    ' picks the other option.
    optNovaConfig.Checked = True

  End Sub


  Private Sub Sub_LoadCombobox()


    Dim dt As DataTable = New DataTable("Processo")
    Dim dr As DataRow

    dt.Columns.Add("Processo", Type.GetType("System.String"))
    dt.Columns.Add("Descricao", Type.GetType("System.String"))
    dt.Columns.Add("Arquivo", Type.GetType("System.String"))

    Dim strSQL As String = String.Empty
    Dim rs As DAO.Recordset

    ' For process ids 41 and 42 the stored-process option cannot be chosen.
    If frmSelecEquip.fintIdSelecionaProcesso = 41 Or frmSelecEquip.fintIdSelecionaProcesso = 42 Then
      optProcessoConfig.Enabled = False
      lUESelectConfig.Enabled = False
    Else
      optProcessoConfig.Enabled = True
      lUESelectConfig.Enabled = True
    End If


    ' Only rows with Versao = 1 are loaded; Index is bracketed because it is a reserved word in
    ' Access SQL.
    strSQL = "SELECT * FROM WMT305_Processos WHERE Versao = 1 ORDER BY [Index] ASC ; "
    rs = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

    If Not rs.EOF Then
      While Not rs.EOF

        dr = dt.NewRow
        dr("Processo") = rs.Fields("Processo").Value
        dr("Descricao") = rs.Fields("Descricao").Value
        dr("Arquivo") = rs.Fields("Arquivo").Value
        dt.Rows.Add(dr)

        rs.MoveNext()

      End While
    End If

    rs.Close()

    Try
      lUESelectConfig.Properties.DataSource = dt
      lUESelectConfig.Properties.DisplayMember = "Processo"
      lUESelectConfig.Properties.ValueMember = "Processo"

      lUESelectConfig.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
      lUESelectConfig.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
      ' Autocomplete searches column index 1, which is Descricao in the table built above.
      lUESelectConfig.Properties.AutoSearchColumnIndex = 1

    Catch ex As Exception

    End Try

    dt.Dispose()


  End Sub

  Private Sub lUESelectConfig_EditValueChanged(sender As Object, e As EventArgs) Handles lUESelectConfig.EditValueChanged

    Dim strProcesso As String = String.Empty
    Dim strDescricao As String = String.Empty
    Dim strArquivo As String = String.Empty

    Try
      ' The column value is Nothing while no entry is selected, and the grid is then left as it
      ' was.
      If Not IsNothing(lUESelectConfig.GetColumnValue("Processo")) Then

        dgView_Processos.ColumnCount = 3
        dgView_Processos.ColumnHeadersVisible = True

        dgView_Processos.Rows.Clear()
        dgView_Processos.Columns(0).Name = "Processo"
        dgView_Processos.Columns(1).Name = GetStrings(156 + gintLanguage)
        dgView_Processos.Columns(2).Name = "Arquivo"

        Dim row As String() = New String(2) {lUESelectConfig.GetColumnValue("Processo").ToString(), lUESelectConfig.GetColumnValue("Descricao").ToString(), lUESelectConfig.GetColumnValue("Arquivo").ToString()}

        dgView_Processos.Rows.Add(row)

        ' With a grid 500 wide the widths come out as 100, 225 (100 × 2.7 − 45) and 165 (100 × 2.1
        ' − 45).
        dgView_Processos.Columns(0).Width = CInt(dgView_Processos.Width / 5)
        dgView_Processos.Columns(1).Width = CInt((dgView_Processos.Width / 5) * 2.7 - 45)
        dgView_Processos.Columns(2).Width = CInt((dgView_Processos.Width / 5) * 2.1 - 45)

        dgView_Processos.Refresh()
      End If
    Catch ex As Exception
      MsgBox("Não foi possível selecionar o equipamento.", MsgBoxStyle.Critical)
    End Try

  End Sub

  ''' <summary>
  ''' Both option buttons share this handler, so either change re-applies the enabled state from
  ''' optNovaConfig alone.
  ''' </summary>
  Private Sub optNovaConfig_CheckedChanged(sender As Object, e As EventArgs) Handles optNovaConfig.CheckedChanged, optProcessoConfig.CheckedChanged
    If optNovaConfig.Checked = True Then
      lUESelectConfig.Enabled = False
      dgView_Processos.Enabled = False
    Else
      lUESelectConfig.Enabled = True
      dgView_Processos.Enabled = True
    End If
  End Sub

End Class
