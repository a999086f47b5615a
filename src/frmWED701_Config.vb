' Edits one logging rule kept as a row of the table named after the current equipment plus
' "_Config", keyed by the Regra column. On Load the row for rule 1 is read into the controls, with
' the rule number kept in fintCanal. On FormClosed the controls are written back to that same row.
' In between, the ValueChanged and SelectedIndexChanged handlers keep the address range, the
' statistics options and the start and end date and time consistent, refresh the register area
' labels and recompute an estimated file size. The three public flags let the loader set controls
' without those handlers showing messages or correcting values, and fblnRegraCarregada blocks the
' save after a failed load.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmWED701_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rule number of the last load request. It is set at the start of FunBlnGetBDDadosCanal,
    ''' before the query runs, so it holds the requested rule even when that load fails. The close
    ''' save and the file-name duplicate check both use it.
    ''' </summary>
    Public fintCanal As Integer
    ''' <summary>
    ''' While True, the optMedia, cmbMaxMin and cmbFuncao handlers skip the rule that forbids
    ''' statistics for function indexes 0 and 1. The cmbMaxMin handler still applies its 40-register
    ''' limit.
    ''' </summary>
    Public fblnFlagCtrlAtualizar As Boolean = False
    ''' <summary>
    ''' While True, all four date and time handlers skip their checks. The loader can then set the
    ''' start and end pickers one at a time without the end being clamped to a start that is not yet
    ''' set.
    ''' </summary>
    Public fblnFlagNaoChecarDataHora As Boolean = False
    ''' <summary>
    ''' While True, both address handlers skip clamping, the label refresh and the size recompute.
    ''' The interval handler ignores this flag and always recomputes the size.
    ''' </summary>
    Public fblnFlagNaoChecarRegistros As Boolean = False
    ''' <summary>
    ''' False after a load that did not complete, so neither closing the form nor any other save
    ''' writes partly loaded values.
    ''' </summary>
    Private fblnRegraCarregada As Boolean = True

    ''' <summary>
    ''' Writes the form values into the existing row for the rule. It never inserts a row: if the
    ''' rule has no row, nothing is written and True is still returned. After a load that did not
    ''' complete, nothing is written and False is returned.
    ''' </summary>
    Public Function _
        FunBlnSalvarBDDadosCanal(ByVal pintCanal As Short) As Boolean
        If Not fblnRegraCarregada Then Return False
        Dim blnRetorno As Boolean = False
        Dim IdEqui As Integer = 0
        Dim nomeEqui As String = ""
        Dim strSQL As String = String.Empty
        Dim intFormatacao As Integer = 0
        Dim intTipoFifo As Integer = 0


        ' The equipment name comes back by reference, and the table queried is that name followed
        ' by "_Config".
        Call Mod_Comm.Sub_GetIDandNomeEqui(IdEqui, nomeEqui)

        ' Regra is compared as a number, so rule 3 gives "... WHERE Regra = 3 ;".
        strSQL = "SELECT * FROM " & nomeEqui & "_Config WHERE Regra = " & CInt(pintCanal) & " ;"

        Dim RecSet As DAO.Recordset
        RecSet = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' The row is rewritten in place through Edit and Update, and Regra is set to the value it
        ' was matched on.
        If Not RecSet.EOF Then
            RecSet.Edit()
            RecSet.Fields("Regra").Value = pintCanal
            RecSet.Fields("ID").Value = nUDRID.Value
            ' The stored function code is the combo index plus one, so index 2 is saved as 3, and
            ' the loader subtracts one again.
            RecSet.Fields("Funcao").Value = CInt(cmbFuncao.SelectedIndex) + 1
            ' Formatacao 0 means normal and 1 means the other option, and Fifo 0 means stop at end
            ' of file and 1 means circular. These encodings match the loader's choice of option
            ' buttons.
            If Me.optFormNormal.Checked = True Then
                intFormatacao = 0
            Else
                intFormatacao = 1
            End If
            RecSet.Fields("Formatacao").Value = intFormatacao
            If Me.optFifoPararTermArq.Checked = True Then
                intTipoFifo = 0
            Else
                intTipoFifo = 1
            End If
            RecSet.Fields("Fifo").Value = intTipoFifo
            ' A Media of 0 encodes sampling. The loader treats 0 as sampling and any other value
            ' as averaging with that count, so averaging saved with a count of 0 reloads as
            ' sampling.
            If Me.optAmostragem.Checked Then
                RecSet.Fields("Media").Value = 0
            Else
                RecSet.Fields("Media").Value = nUDQtdeMedia.Value
            End If
            ' The Max/Min combo index is stored as it is, with no offset, unlike Funcao.
            RecSet.Fields("Math").Value = Me.cmbMaxMin.SelectedIndex
            RecSet.Fields("EndInicial").Value = nUDREndIni.Value
            RecSet.Fields("EndFinal").Value = nUDREndFinal.Value
            RecSet.Fields("Intervalo").Value = nUDRIntervalo.Value
            ' Date and time come from separate pickers and go into separate fields, each as a full
            ' DateTime.
            RecSet.Fields("Data_Inicial").Value = dtpRDataInicio.Value
            RecSet.Fields("Hora_Inicial").Value = dtpRTimeInicio.Value
            RecSet.Fields("Data_Final").Value = dtpRDataTermino.Value
            RecSet.Fields("Hora_Final").Value = dtpRTimeTermino.Value
            RecSet.Fields("NomeArquivo").Value = txtRNomeArquivo.Text
            Call RecSet.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        End If
        RecSet.Close()

        ' The result is reached whether or not a row was found.
        blnRetorno = True

        ' The main form is told of a change only when the global file status reports an opened or
        ' saved file.
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If

        Return blnRetorno

    End Function

    ''' <summary>
    ''' Reads the rule's row into the controls and records the rule in fintCanal. When no row
    ''' matches, the controls are left as they are, but the result is still True and the rule counts
    ''' as loaded. Any exception closes the recordset, marks the rule as not loaded, which blocks
    ''' the next save, and returns False.
    ''' </summary>
    Public Function _
        FunBlnGetBDDadosCanal(ByVal pintCanal As Short) As Boolean
        Dim rs As DAO.Recordset = Nothing
        Try
            Dim blnRetorno As Boolean = False
            Dim intID As Integer
            Dim intFuncao As Integer
            Dim intFormat As Integer
            Dim intQtdeMedias As Integer
            Dim intfifo As Integer
            Dim intEndIni As Integer
            Dim intEndFin As Integer
            Dim intIntervalo As Integer
            Dim dtDataInicial As DateTime
            Dim dtHoraInicial As DateTime
            Dim dtDataFinal As DateTime
            Dim dtHoraFinal As DateTime
            Dim strNomeArquivo As String = ""
            Dim intMaxMin As Integer = 0
            Dim ctsDiff As TimeSpan
            Dim intCont As Integer = 0
            Dim strSQL As String

            Dim IdEqui As Integer = 0
            Dim nomeEqui As String = ""

            fintCanal = pintCanal
            ' Get the ID of the current project:
            Call Mod_Comm.Sub_GetIDandNomeEqui(IdEqui, nomeEqui)

            strSQL = "SELECT * FROM " & nomeEqui & "_Config WHERE Regra = " & CInt(pintCanal) & " ;"

            rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                ' A Null numeric field leaves its local at 0, and a Null NomeArquivo leaves the
                ' name empty.
                If Not IsDBNull(rs.Fields("ID").Value) Then
                    intID = rs.Fields("ID").Value
                End If

                If Not IsDBNull(rs.Fields("Funcao").Value) Then
                    intFuncao = rs.Fields("Funcao").Value
                End If

                If Not IsDBNull(rs.Fields("Formatacao").Value) Then
                    intFormat = rs.Fields("Formatacao").Value
                End If

                If Not IsDBNull(rs.Fields("Fifo").Value) Then
                    intfifo = rs.Fields("Fifo").Value
                End If

                If Not IsDBNull(rs.Fields("EndInicial").Value) Then
                    intEndIni = rs.Fields("EndInicial").Value
                End If

                If Not IsDBNull(rs.Fields("EndFinal").Value) Then
                    intEndFin = rs.Fields("EndFinal").Value
                End If

                If Not IsDBNull(rs.Fields("Intervalo").Value) Then
                    intIntervalo = rs.Fields("Intervalo").Value
                End If

                If Not IsDBNull(rs.Fields("Media").Value) Then
                    intQtdeMedias = rs.Fields("Media").Value
                End If

                If Not IsDBNull(rs.Fields("Math").Value) Then
                    intMaxMin = rs.Fields("Math").Value
                End If

                ' Null dates default to today, a Null start time to now, and a Null end time to
                ' now plus ctsDiff. For example, at 10:00 a Null end time becomes 15:00.
                If Not IsDBNull(rs.Fields("Data_Inicial").Value) Then
                    dtDataInicial = rs.Fields("Data_Inicial").Value
                Else
                    dtDataInicial = Date.Today
                End If

                If Not IsDBNull(rs.Fields("Hora_Inicial").Value) Then
                    dtHoraInicial = rs.Fields("Hora_Inicial").Value
                Else
                    dtHoraInicial = Now
                End If

                ctsDiff = New TimeSpan(5, 0, 0)

                If Not IsDBNull(rs.Fields("Data_Final").Value) Then
                    dtDataFinal = rs.Fields("Data_Final").Value
                Else
                    dtDataFinal = Date.Today
                End If

                If Not IsDBNull(rs.Fields("Hora_Final").Value) Then
                    dtHoraFinal = rs.Fields("Hora_Final").Value
                Else
                    dtHoraFinal = Now + ctsDiff
                End If

                If Not IsDBNull(rs.Fields("NomeArquivo").Value) Then
                    strNomeArquivo = rs.Fields("NomeArquivo").Value
                End If


                ' Raised only while the averaging option and the two combos are set, so their
                ' handlers do not clear the statistics just loaded.
                fblnFlagCtrlAtualizar = True

                If intQtdeMedias = 0 Then
                    Me.optAmostragem.Checked = True
                    Me.nUDQtdeMedia.Value = 0
                    Me.nUDQtdeMedia.Enabled = False
                Else
                    Me.optMedia.Checked = True
                    Me.nUDQtdeMedia.Value = intQtdeMedias
                    Me.nUDQtdeMedia.Enabled = True
                End If


                ' A stored Funcao of 3 selects index 2.
                cmbFuncao.SelectedIndex = intFuncao - 1
                cmbMaxMin.SelectedIndex = intMaxMin

                ' Cleared before the address controls are set, so those rely only on
                ' fblnFlagNaoChecarRegistros.
                fblnFlagCtrlAtualizar = False
                nUDRID.Value = intID
                ' With checks on, setting the start before the end could clamp one against the
                ' other's old value. For example, loading 10..20 over a form showing 0..5 would
                ' move the end to 10 before 20 is set.
                fblnFlagNaoChecarRegistros = True
                nUDREndIni.Value = intEndIni

                nUDREndFinal.Value = intEndFin
                nUDRIntervalo.Value = intIntervalo
                fblnFlagNaoChecarRegistros = False
                ' The same reasoning applies to the pickers, since the start may be set past the
                ' end the form still shows.
                fblnFlagNaoChecarDataHora = True
                dtpRDataInicio.Value = dtDataInicial
                dtpRTimeInicio.Value = dtHoraInicial

                dtpRDataTermino.Value = dtDataFinal
                dtpRTimeTermino.Value = dtHoraFinal
                fblnFlagNaoChecarDataHora = False
                txtRNomeArquivo.Text = strNomeArquivo

                If intFormat = 0 Then
                    optFormNormal.Checked = True
                Else
                    optFormEncript.Checked = True
                End If

                If intfifo = 0 Then
                    optFifoPararTermArq.Checked = True
                Else
                    optFifoFilaCircular.Checked = True
                End If

                ' The size and labels are refreshed once here because the address handlers were
                ' silenced while their values changed.
                Call funbln_CalcTamanhoArquivo()
                ' Each label shows the area base plus the zero-based offset, so a holding-register
                ' offset of 5 shows "Área 4X: 400006".
                Select Case cmbFuncao.SelectedIndex
                    Case 0 'read coil
                        lblEndIni.Text = "Área 0X: " & 1 + nUDREndIni.Value
                        lblEndFinal.Text = "Área 0X: " & 1 + nUDREndFinal.Value
                    Case 1
                        lblEndIni.Text = "Área 1X: " & 100001 + nUDREndIni.Value
                        lblEndFinal.Text = "Área 1X: " & 100001 + nUDREndFinal.Value
                    Case 2 'read holding register
                        lblEndIni.Text = "Área 4X: " & 400001 + nUDREndIni.Value
                        lblEndFinal.Text = "Área 4X: " & 400001 + nUDREndFinal.Value
                    Case 3
                        lblEndIni.Text = "Área 3X: " & 300001 + nUDREndIni.Value
                        lblEndFinal.Text = "Área 3X: " & 300001 + nUDREndFinal.Value

                End Select

            End If
            rs.Close()

            blnRetorno = True
            ' Set again on every successful load, so a later good load re-enables saving after a
            ' failed one.
            fblnRegraCarregada = True

            Return blnRetorno

        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            fblnRegraCarregada = False
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True, with the other rule in pintRegra, when the first row holding that file name
    ''' belongs to a different rule. Only that first matching row is examined, so if it is the
    ''' current rule the result is False.
    ''' </summary>
    Public Function _
            FunBlnCheckRepNomeArquivo(ByVal pstrNomeArquivo As String, ByVal pintCanal As Short, ByRef pintRegra As Short) As Boolean

        Dim IdEqui As Integer = 0
        Dim nomeEqui As String = ""
        Dim strSQL As String

        Call Mod_Comm.Sub_GetIDandNomeEqui(IdEqui, nomeEqui)

        ' The name is passed as a declared query parameter rather than spliced into the SQL text.
        strSQL = "PARAMETERS pNomeArquivo Text ( 255 ); SELECT * FROM " & nomeEqui & "_Config WHERE NomeArquivo = pNomeArquivo ;"

        ' A QueryDef created with an empty name is temporary and is not saved in the database.
        Dim qdfConsulta As DAO.QueryDef = gdbTrab.CreateQueryDef("", strSQL)
        qdfConsulta.Parameters("pNomeArquivo").Value = pstrNomeArquivo

        Dim rs As DAO.Recordset
        rs = qdfConsulta.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

        Try
            If Not rs.EOF Then
                If rs.Fields("Regra").Value <> pintCanal Then
                    pintRegra = rs.Fields("Regra").Value
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Finally
            ' The Finally block closes both objects on every Return path above.
            rs.Close()
            qdfConsulta.Close()
        End Try

    End Function
    ''' <summary>
    ''' Reads the stored file name of a rule into pstrNomeRegra. It returns False and leaves the
    ''' argument untouched when the rule has no row.
    ''' </summary>
    Public Function _
            FunBlnGetNomeArquivo(ByVal pintRegra As Short, ByRef pstrNomeRegra As String) As Boolean

        Dim IdEqui As Integer = 0
        Dim nomeEqui As String = ""
        Dim strSQL As String

        Call Mod_Comm.Sub_GetIDandNomeEqui(IdEqui, nomeEqui)

        strSQL = "SELECT * FROM " & nomeEqui & "_Config WHERE Regra = " & CInt(pintRegra) & " ;"

        Dim rs As DAO.Recordset
        rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Try
            If Not rs.EOF Then
                pstrNomeRegra = rs.Fields("NomeArquivo").Value
                Return True
            Else
                Return False
            End If
        Finally
            rs.Close()
        End Try

    End Function


    ''' <summary>
    ''' Matches six two-digit hex groups joined by any single character, since "." is unescaped,
    ''' with case ignored. "00-1A-2b-3C-4d-5E" matches, while "001A2B3C4D5E" does not because the
    ''' separators are missing.
    ''' </summary>
    Public Function IsMAC(ByVal Mac)

        Dim objRegExp As Object = New VBScript_RegExp_55.RegExp
        objRegExp.Pattern = "^(([0-9a-f]{2}).){5}([0-9a-f]{2})$"
        objRegExp.IgnoreCase = True
        objRegExp.Global = True
        IsMAC = objRegExp.Test(Mac)
        objRegExp = Nothing

    End Function

    Private Sub Form_Initialize_Renamed()

    End Sub

    Private Sub frmWED701_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
        ' Closing the form saves the current rule, unless its load did not complete.
        Dim blnPronto As Boolean = FunBlnSalvarBDDadosCanal(fintCanal)

    End Sub
    Private Sub frmWork_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim blnOK As Boolean = Me.FunBlnGetBDDadosCanal(1)
    End Sub
    Private Sub MultiPage1_Change()
    End Sub
    Private Sub MMControl1_Done(ByRef NotifyCode As Short)

    End Sub
    Private Sub Frame3_DragDrop( _
                      ByRef Source As System.Windows.Forms.Control, _
                      ByRef X As Single, ByRef Y As Single)

    End Sub
    Private Sub Picture2_Click()

    End Sub
    Private Sub frmWED701_MouseMove( _
                    ByVal sender As System.Object, _
                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

    End Sub
    Private Sub frmWork_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub

    Function _
        IsValidIPAddress(ByVal strIPAddress As String, ByVal pintMac As Integer) As Boolean

        ' Populate splitRes array with IP Address fields returned from Split function:

        On Error GoTo InvalidAddress


        Dim splitRes = Split(strIPAddress, ".")
        Dim j As Integer
        Dim k As Integer
        Dim i As Integer
        ' The Address is invalid if splitRes is not array

        If IsArray(splitRes) = False Then
            Return False
        End If

        If pintMac = 0 Then 'Campo destino
            ' With pintMac 0, a last field equal to 0 is rejected; under Option Strict Off the
            ' string "0" compares equal to 0.
            If splitRes(UBound(splitRes)) = 0 Then
                IsValidIPAddress = False
                Exit Function
            End If
        End If
        For k = LBound(splitRes) To UBound(splitRes)
            i = i + 1
            splitRes(k) = CByte(splitRes(k))
        Next k

        ' Address is invalid if it is not made up of 4 fields
        If i <> 4 Then
            Return False
        End If

        ' If we get to this point, the address is valid:

        Return 1
InvalidAddress:
        Return False
    End Function
    Private Sub txtMask_KeyPress( _
            ByVal eventSender As System.Object, _
            ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Keeps "." (46), backspace (8) and digits (48 to 57). Any other key is turned into Chr(0)
        ' and marked handled, so the box never receives it.
        If (KeyAscii = 46) Or (KeyAscii = 8) Then
            'Backspace key

            '---- Allow Valid mask characters only

        Else
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtTimeOut_KeyPress( _
            ByVal eventSender As System.Object, _
            ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Keeps only digits here, so even backspace is turned into Chr(0) and marked handled.
        If Not (KeyAscii > 47 And KeyAscii < 58) Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub _stbGeral_Panel1_Click( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs)

    End Sub
    Private Sub cmdOk_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub cmdEnviar_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdCancel_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub stbGeral_ItemClicked( _
                    ByVal sender As System.Object, _
                    ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub
    Private Sub gbFind_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtRNomeArquivo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRNomeArquivo.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Keeps backspace, digits and ASCII letters, so spaces, dots, quotes and accented letters
        ' never reach the file name.
        If (KeyAscii = 8) Or (KeyAscii >= 48 And KeyAscii <= 57) Or (KeyAscii >= 65 And KeyAscii <= 90) Or (KeyAscii >= 97 And KeyAscii <= 122) Then
            'Backspace key
            'Single quotation disallowed
        Else
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtRNomeArquivo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRNomeArquivo.LostFocus
        Dim rstntRegra = 0
        Dim strNome As String = ""
        ' On a clash the stored name of the current rule is put back and focus returns to the box.
        ' If the current rule has no row, strNome stays empty and the box is cleared.
        Dim blnCheck As Boolean = Me.FunBlnCheckRepNomeArquivo(txtRNomeArquivo.Text, fintCanal, rstntRegra)
        If blnCheck = True Then
            MsgBox("Este nome de arquivo ja esta associado a regra: " & rstntRegra & ". Por favor escolha outro nome para esta regra!", MsgBoxStyle.Critical)
            Call Me.FunBlnGetNomeArquivo(fintCanal, strNome)
            txtRNomeArquivo.Text = strNome
            txtRNomeArquivo.Focus()

        Else

        End If
    End Sub

    Private Sub txtRNomeArquivo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRNomeArquivo.TextChanged

    End Sub

    ''' <summary>
    ''' Checks run in this order: an end below the start is pulled up to the start, then a span
    ''' above 127 pulls the end back to the start, then a span above 40 with Max/Min or averaging
    ''' falls back to sampling. Each assignment to nUDREndFinal raises its own handler, which runs
    ''' the same checks on the new pair before this one continues.
    ''' </summary>
    Private Sub nUDREndIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDREndIni.ValueChanged
        If fblnFlagNaoChecarRegistros = False Then
            If nUDREndFinal.Value - nUDREndIni.Value < 0 Then
                MsgBox("O endereço final deve ser maior que o endereço inicial.", MsgBoxStyle.Information)
                nUDREndFinal.Value = nUDREndIni.Value
            End If
            ' For example, with start 0 and end 200 the span of 200 is above 127, so the end
            ' becomes 0.
            If nUDREndFinal.Value - nUDREndIni.Value > 127 Then
                MsgBox("A quantidade de registros excedeu 127. A quantidade de registros deve estar entre 0 a 127.", MsgBoxStyle.Information)
                nUDREndFinal.Value = nUDREndIni.Value
            End If
            ' Averaging and Max/Min allow a gap of at most 40. Max/Min is reset and sampling is
            ' selected here.
            If Math.Abs(nUDREndIni.Value - nUDREndFinal.Value) > 40 And (cmbMaxMin.SelectedIndex = 1 Or optMedia.Checked = True) Then
                MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", MsgBoxStyle.Exclamation)
                ' Both assignments raise their own handlers. The cmbMaxMin handler passes at index
                ' 0.
                cmbMaxMin.SelectedIndex = 0
                optAmostragem.Checked = True
            End If
            Call funbln_CalcTamanhoArquivo()
            Select Case cmbFuncao.SelectedIndex
                Case 0 'read coil
                    lblEndIni.Text = "Área 0X: " & 1 + nUDREndIni.Value
                    lblEndFinal.Text = "Área 0X: " & 1 + nUDREndFinal.Value
                Case 1
                    lblEndIni.Text = "Área 1X: " & 100001 + nUDREndIni.Value
                    lblEndFinal.Text = "Área 1X: " & 100001 + nUDREndFinal.Value
                Case 2 'read holding register
                    lblEndIni.Text = "Área 4X: " & 400001 + nUDREndIni.Value
                    lblEndFinal.Text = "Área 4X: " & 400001 + nUDREndFinal.Value
                Case 3
                    lblEndIni.Text = "Área 3X: " & 300001 + nUDREndIni.Value
                    lblEndFinal.Text = "Área 3X: " & 300001 + nUDREndFinal.Value

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Estimates the log size from the address span and interval and shows it in kilobytes. The
    ''' span is |end - start|, so the range 0..10 counts as 10 registers, and each register takes 7
    ''' when Max/Min index 1 is chosen and 21 otherwise.
    ''' </summary>
    Function _
        funbln_CalcTamanhoArquivo() As Boolean
        Dim intTamanhoArquivo As Integer = 0
        Dim intTamanhoHeaders As Integer = 304

        Dim intRegistros As Integer = Math.Abs(nUDREndFinal.Value - nUDREndIni.Value)
        Dim intBytes As Integer = 2
        Dim intDatalogger As Integer = 41
        Dim intTempo As Integer = 3600
        Dim intIntervalo As Integer = nUDRIntervalo.Value
        Dim intDadosReg As Integer = 0

        If cmbMaxMin.SelectedIndex = 1 Then
            intDadosReg = 7
        Else
            intDadosReg = 21
        End If
        ' For example, with span 10, interval 60 and 21 per register: 2*21*10 + 2 + (41 +
        ' 21*10)*(3600/60) = 420 + 2 + 251*60 = 15482. The "/" operator divides as floating point
        ' and the sum is rounded when stored in the Integer.
        intTamanhoArquivo = (2 * (intDadosReg) * intRegistros + intBytes + (intDatalogger + (intDadosReg) * intRegistros) * (intTempo / intIntervalo))

        ' 15482 / 1024 = 15.119..., which shows as 15.1.
        txtTamArq.Text = Math.Round(intTamanhoArquivo / 1024, 1)
    End Function

    ''' <summary>
    ''' Mirrors the start handler but moves the start to meet the end. For example, with the start
    ''' at 20 and the end lowered to 10, the start becomes 10.
    ''' </summary>
    Private Sub nUDREndFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDREndFinal.ValueChanged
        Debug.Assert(sender IsNot Nothing, "sender is nothing.")
        Debug.Assert(e IsNot Nothing, "e is nothing.")

        If fblnFlagNaoChecarRegistros = False Then
            If nUDREndFinal.Value - nUDREndIni.Value < 0 Then
                MsgBox("O endereço final deve ser maior que o endereço inicial.", MsgBoxStyle.Information)
                nUDREndIni.Value = nUDREndFinal.Value
            End If
            If nUDREndFinal.Value - nUDREndIni.Value > 127 Then
                MsgBox("A quantidade de registros excedeu 127. A quantidade de registros deve estar entre 0 a 127.", MsgBoxStyle.Information)
                nUDREndIni.Value = nUDREndFinal.Value
            End If
            If Math.Abs(nUDREndIni.Value - nUDREndFinal.Value) > 40 And (cmbMaxMin.SelectedIndex = 1 Or optMedia.Checked = True) Then
                MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", MsgBoxStyle.Exclamation)
                cmbMaxMin.SelectedIndex = 0
                optAmostragem.Checked = True
            End If
            Call funbln_CalcTamanhoArquivo()
            Select Case cmbFuncao.SelectedIndex
                Case 0 'read coil
                    lblEndIni.Text = "Área 0X: " & 1 + nUDREndIni.Value
                    lblEndFinal.Text = "Área 0X: " & 1 + nUDREndFinal.Value
                Case 1
                    lblEndIni.Text = "Área 1X: " & 100001 + nUDREndIni.Value
                    lblEndFinal.Text = "Área 1X: " & 100001 + nUDREndFinal.Value
                Case 2 'read holding register
                    lblEndIni.Text = "Área 4X: " & 400001 + nUDREndIni.Value
                    lblEndFinal.Text = "Área 4X: " & 400001 + nUDREndFinal.Value
                Case 3
                    lblEndIni.Text = "Área 3X: " & 300001 + nUDREndIni.Value
                    lblEndFinal.Text = "Área 3X: " & 300001 + nUDREndFinal.Value

            End Select
        End If
    End Sub

    Private Sub nUDRIntervalo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDRIntervalo.ValueChanged
        Call funbln_CalcTamanhoArquivo()
    End Sub

    ''' <summary>
    ''' Outside a load, choosing averaging with function index 0 or 1 reverts to sampling and resets
    ''' Max/Min. Otherwise the count box is enabled, and a span above 40 switches back to sampling.
    ''' </summary>
    Private Sub optMedia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMedia.CheckedChanged
        If optMedia.Checked = True Then
            If fblnFlagCtrlAtualizar = False Then
                If cmbFuncao.SelectedIndex = 0 Or cmbFuncao.SelectedIndex = 1 Then
                    MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", MsgBoxStyle.Information)
                    optAmostragem.Checked = True
                    nUDQtdeMedia.Enabled = False
                    cmbMaxMin.SelectedIndex = 0
                    Exit Sub
                End If
            End If

            nUDQtdeMedia.Enabled = True
            If Math.Abs(nUDREndIni.Value - nUDREndFinal.Value) > 40 Then
                MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", MsgBoxStyle.Exclamation)
                optAmostragem.Checked = True
            End If
        Else
            nUDQtdeMedia.Enabled = False
        End If
    End Sub

    Private Sub dtpRDataTermino_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpRDataTermino.ValueChanged
        If fblnFlagNaoChecarDataHora = False Then
            ' The date and time pickers are compared separately. Each date Value is a full DateTime,
            ' so the whole date value takes part; the time pickers compare only the time of day
            ' shown. Correcting a picker raises its own handler again, which then passes.
            If dtpRDataTermino.Value < dtpRDataInicio.Value Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
                dtpRDataTermino.Value = dtpRDataInicio.Value
            ElseIf dtpRDataTermino.Value = dtpRDataInicio.Value And dtpRTimeTermino.Value.TimeOfDay < dtpRTimeInicio.Value.TimeOfDay Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
                dtpRTimeTermino.Value = dtpRTimeInicio.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the end-date handler: whichever picker changed, it is always the end date or
    ''' end time that gets corrected.
    ''' </summary>
    Private Sub dtpRDataInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpRDataInicio.ValueChanged
        If fblnFlagNaoChecarDataHora = False Then
            If dtpRDataTermino.Value < dtpRDataInicio.Value Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
                dtpRDataTermino.Value = dtpRDataInicio.Value
            ElseIf dtpRDataTermino.Value = dtpRDataInicio.Value And dtpRTimeTermino.Value.TimeOfDay < dtpRTimeInicio.Value.TimeOfDay Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
                dtpRTimeTermino.Value = dtpRTimeInicio.Value
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same check again, so editing the start time can move the end time up to it.
    ''' </summary>
    Private Sub dtpRTimeInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpRTimeInicio.ValueChanged
        If fblnFlagNaoChecarDataHora = False Then
            If dtpRDataTermino.Value < dtpRDataInicio.Value Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
                dtpRDataTermino.Value = dtpRDataInicio.Value
            ElseIf dtpRDataTermino.Value = dtpRDataInicio.Value And dtpRTimeTermino.Value.TimeOfDay < dtpRTimeInicio.Value.TimeOfDay Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
                dtpRTimeTermino.Value = dtpRTimeInicio.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check again, so an end time set earlier than the start on the same date is put back to
    ''' the start time.
    ''' </summary>
    Private Sub dtpRTimeTermino_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpRTimeTermino.ValueChanged
        If fblnFlagNaoChecarDataHora = False Then
            If dtpRDataTermino.Value < dtpRDataInicio.Value Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
                dtpRDataTermino.Value = dtpRDataInicio.Value
            ElseIf dtpRDataTermino.Value = dtpRDataInicio.Value And dtpRTimeTermino.Value.TimeOfDay < dtpRTimeInicio.Value.TimeOfDay Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
                dtpRTimeTermino.Value = dtpRTimeInicio.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' The function check and the 40-register check both reset the index to 0, which raises this
    ''' handler again. That second pass changes nothing because the index is no longer 1.
    ''' </summary>
    Private Sub cmbMaxMin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMaxMin.SelectedIndexChanged
        If sender Is Nothing Then
            Throw New ArgumentNullException("sender", "sender is nothing.")
        End If
        If e Is Nothing Then
            Throw New ArgumentNullException("e", "e is nothing.")
        End If

        With Me.cmbFuncao
            If fblnFlagCtrlAtualizar = False Then
                If (.SelectedIndex = 0 Or .SelectedIndex = 1) And cmbMaxMin.SelectedIndex = 1 Then
                    MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", MsgBoxStyle.Information)
                    optAmostragem.Checked = True
                    nUDQtdeMedia.Enabled = False
                    cmbMaxMin.SelectedIndex = 0
                    Exit Sub
                End If
            End If
        End With

        ' This limit applies even during a load, since it does not test fblnFlagCtrlAtualizar.
        If Math.Abs(nUDREndIni.Value - nUDREndFinal.Value) > 40 And cmbMaxMin.SelectedIndex = 1 Then
            MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", MsgBoxStyle.Exclamation)
            cmbMaxMin.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmdAgoraIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgoraIni.Click
        If sender Is Nothing Then
            Return
        End If
        If e Is Nothing Then
            Return
        End If

        ' Each assignment runs the date and time check, so an end earlier than now is moved up to
        ' the new start.
        Me.dtpRDataInicio.Value = Date.Today
        Me.dtpRTimeInicio.Value = Now

    End Sub

    Private Sub cmdAgoraFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgoraFin.Click
        If sender Is Nothing Then
            Return
        End If
        If e Is Nothing Then
            Return
        End If
        ' Each assignment runs the date and time check against the start already set.
        Me.dtpRDataTermino.Value = Date.Today
        Me.dtpRTimeTermino.Value = Now
    End Sub

    ''' <summary>
    ''' Refreshes the area labels for the new function. Outside a load, indexes 0 and 1 also clear
    ''' Max/Min and averaging, while indexes 2 and 3 leave the statistics as they are. The file size
    ''' is not recomputed here.
    ''' </summary>
    Private Sub cmbFuncao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFuncao.SelectedIndexChanged
        Select Case cmbFuncao.SelectedIndex
            Case 0 'read coil
                lblEndIni.Text = "Área 0X: " & 1 + nUDREndIni.Value
                lblEndFinal.Text = "Área 0X: " & 1 + nUDREndFinal.Value
                If fblnFlagCtrlAtualizar = False Then
                    If cmbMaxMin.SelectedIndex > 0 Or optAmostragem.Checked = False Then
                        MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", MsgBoxStyle.Information)
                        cmbMaxMin.SelectedIndex = 0
                        optAmostragem.Checked = True
                    End If
                End If
            Case 1
                lblEndIni.Text = "Área 1X: " & 100001 + nUDREndIni.Value
                lblEndFinal.Text = "Área 1X: " & 100001 + nUDREndFinal.Value
                If fblnFlagCtrlAtualizar = False Then
                    If cmbMaxMin.SelectedIndex > 0 Or optAmostragem.Checked = False Then
                        MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", MsgBoxStyle.Information)
                        cmbMaxMin.SelectedIndex = 0
                        optAmostragem.Checked = True
                    End If
                End If
            Case 2 'read holding register
                lblEndIni.Text = "Área 4X: " & 400001 + nUDREndIni.Value
                lblEndFinal.Text = "Área 4X: " & 400001 + nUDREndFinal.Value
            Case 3
                lblEndIni.Text = "Área 3X: " & 300001 + nUDREndIni.Value
                lblEndFinal.Text = "Área 3X: " & 300001 + nUDREndFinal.Value

        End Select
    End Sub

End Class
