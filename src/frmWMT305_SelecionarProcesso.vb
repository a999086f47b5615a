' Lets the user start a new configuration or load a stored process configuration for the device
' chosen in frmSelecEquip. The constructor fills a lookup with the WMT305_Processos rows where
' Versao = 1, ordered by Index. Picking an entry shows its Processo, description and Arquivo in a
' one-row grid, and the two radio buttons enable or disable the lookup and the grid. When OK is
' pressed with the process option checked, it builds a file path from the device name, a
' communication folder and Arquivo, closes frmSelecEquip and has frmMain open that file.
Option Compare Text
Option Explicit On
Imports DAO
Imports Microsoft.Win32

Public Class frmWMT305_SelecionarProcesso

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Sub_LoadCombobox()

        ' The title shows the device name only when the selection form is open, taken from its
        ' Name column.
        If MGE_CheckIsFormOpened("frmSelecEquip") Then
            Me.Text = "Selecionar configuração SPECTRA modelo: " & frmSelecEquip.lUESelectDevice.GetColumnValue("Name")
        End If

    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' The result is set to OK up front, and the Catch resets it to None; because Close is
            ' then skipped, the dialog stays open after a failure.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            If optProcessoConfig.Checked Then
                'Separar config (usar caracter com o '/' para separar o modelo do protocolo de comunicação dos processos)
                'que pode ser: WMT305/Modbus, WMT305/Profibus ou WMT305/Hart
                Dim strSeparar() As String = frmSelecEquip.lUESelectDevice.GetColumnValue("Name").ToString().Split("/"c)
                Dim strPasta As String = strSeparar(strSeparar.GetUpperBound(0))

                Dim strComunicacao As String = ""
                Dim strArquivoPrograma As String = ""

                ' Option Compare Text makes this comparison case-insensitive. Every model other
                ' than WMT306 and WMT306-V2 falls into Profibus.
                If strSeparar(0).ToString() = "WMT306" Or strSeparar(0).ToString() = "WMT306-V2" Then
                    strComunicacao = "Modbus"
                Else
                    strComunicacao = "Profibus"
                End If

                ' For the device name "WMT305" and Arquivo "A", the path becomes gstrAppPath &
                ' "WMT305_Processos\WMT305\Profibus\A".
                strArquivoPrograma = gstrAppPath & "WMT305_Processos\" & strPasta & "\" & strComunicacao & "\" & lUESelectConfig.GetColumnValue("Arquivo").ToString

                'Fechar tela de seleção do SPECTRA
                frmSelecEquip.Close()
                'Carrega dados da Configuração do Spectra
                frmMain.Sub_OpenFileByUser(strArquivoPrograma)
            End If

            Me.Close()
        Catch ex As Exception
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            MsgBox("Não foi possível carregar a configuração selecionada.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Cancel closes without loading anything.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Load runs after the constructor and overrides the enablement set in Sub_LoadCombobox.
    ''' Checking optNovaConfig starts the dialog in new-config mode with the lookup and grid
    ''' disabled.
    ''' </summary>
    Private Sub frmWMT305_SelecionarProcesso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lUESelectConfig.Enabled = False
        dgView_Processos.Enabled = False
        optNovaConfig.Checked = True
    End Sub

    Private Sub Sub_LoadCombobox()
        Dim strSql As String
        Dim dadosTable As New DataTable("Processo")

        dadosTable.Columns.Add("Processo", Type.GetType("System.String"))
        dadosTable.Columns.Add("Descricao", Type.GetType("System.String"))
        dadosTable.Columns.Add("Arquivo", Type.GetType("System.String"))

        Dim strWhereAux As String = String.Empty

        ' For ids 41 or 42 the process option is disabled, so only a new configuration can be
        ' chosen.
        If frmSelecEquip.fintIdSelecionaProcesso = 41 Or frmSelecEquip.fintIdSelecionaProcesso = 42 Then
            optProcessoConfig.Enabled = False
            lUESelectConfig.Enabled = False
        Else
            optProcessoConfig.Enabled = True
            lUESelectConfig.Enabled = True
        End If

        'ordena Processos
        strSql = "SELECT * " & _
                     "FROM WMT305_Processos " & _
                     "WHERE Versao = 1 " & _
                     "ORDER BY [Index] ASC ; "

        ' DAO rows are copied one by one into the DataTable. An empty result leaves a table with
        ' its three columns and no rows.
        With gdbConst.OpenRecordset(strSql)
            Dim dadoslinha As DataRow
            If Not .EOF Then
                Do While Not .EOF
                    dadoslinha = dadosTable.NewRow
                    dadoslinha("Processo") = .Fields("Processo").Value
                    dadoslinha("Descricao") = .Fields("Descricao").Value
                    dadoslinha("Arquivo") = .Fields("Arquivo").Value

                    dadosTable.Rows.Add(dadoslinha)
                    .MoveNext()
                Loop
            End If
            .Close()
        End With

        'Combobox Processo
        Try
            lUESelectConfig.Properties.DataSource = dadosTable
            lUESelectConfig.Properties.DisplayMember = "Processo"
            lUESelectConfig.Properties.ValueMember = "Processo"
            lUESelectConfig.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
            lUESelectConfig.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            lUESelectConfig.Properties.AutoSearchColumnIndex = 1
        Catch ex As Exception
            Dim dummyStr As String = ""
        End Try

        dadosTable.Dispose()
    End Sub

    Private Sub lUESelectConfig_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles lUESelectConfig.EditValueChanged
        Dim strSql As String = ""
        Dim strWhereAux As String = String.Empty
        Dim strOrderBy As String = String.Empty
        Dim strAux As String = String.Empty

        Try
            ' The grid is rebuilt only when an entry is selected.
            If Not IsNothing(lUESelectConfig.GetColumnValue("Processo")) Then
                dgView_Processos.ColumnCount = 3
                dgView_Processos.ColumnHeadersVisible = True
                ' Clearing keeps just one row: the current selection.
                dgView_Processos.Rows.Clear()

                dgView_Processos.Columns.Item(0).Name = "Processo"
                ' The description header comes from the string table at 156 offset by the current
                ' language.
                dgView_Processos.Columns.Item(1).Name = GetStrings(156 + gintLanguage)
                dgView_Processos.Columns.Item(2).Name = "Arquivo"

                Dim row As String() = New String() {lUESelectConfig.GetColumnValue("Processo").ToString(), lUESelectConfig.GetColumnValue("Descricao").ToString(), lUESelectConfig.GetColumnValue("Arquivo").ToString()}
                dgView_Processos.Rows.Add(row)

                ' Width 500 gives 100, 500/5*2.7-45 = 225 and 500/5*2.1-45 = 165 for the three
                ' columns. The Double results are rounded to Integer.
                dgView_Processos.Columns.Item(0).Width = dgView_Processos.Width / 5
                dgView_Processos.Columns.Item(1).Width = dgView_Processos.Width / 5 * 2.7 - 45
                dgView_Processos.Columns.Item(2).Width = dgView_Processos.Width / 5 * 2.1 - 45

                dgView_Processos.Refresh()
            End If
        Catch ex As Exception
            MsgBox("Não foi possível selecionar o equipamento.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both radio buttons, since checking one unchecks the other and raises both
    ''' events.
    ''' </summary>
    Private Sub optNovaConfig_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optNovaConfig.CheckedChanged, optProcessoConfig.CheckedChanged
        If optNovaConfig.Checked Then
            lUESelectConfig.Enabled = False
            dgView_Processos.Enabled = False
        Else
            lUESelectConfig.Enabled = True
            dgView_Processos.Enabled = True
        End If
    End Sub

End Class
