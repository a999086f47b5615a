' Edits one logging rule of the selected equipment's Modbus configuration. The rule is a row in a
' DAO table named after the equipment with a "_Config" suffix, keyed by the Regra column.
' FunBlnGetBDDadosCanal, called for rule 1 on form load, copies the row into the controls while
' three flags mute the cross-checking change handlers; closing the form writes the controls back
' into the same row with FunBlnSalvarBDDadosCanal. fintCanal carries the loaded rule number
' between load, close and the file-name duplicate check. The change handlers keep the end address
' and end date/time at or after their starts, cap the register span, forbid statistics for the
' first two function indices, and refresh the address labels and the estimated file size.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports VBChart.VBChartUtil
Imports VBChart.GUI
Imports VBChart.MathUtil
Imports MathNet.Numerics.Statistics
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Friend Class frmWED701_Config
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Rule number last passed to FunBlnGetBDDadosCanal; the close handler saves to this rule, and
	''' the file-name check leaves it out of its duplicate search.
	''' </summary>
	Public fintCanal As Integer = 0

    ''' <summary>
    ''' True while FunBlnGetBDDadosCanal sets the averaging option and the two combos, so the
    ''' optMedia, cmbMaxMin and cmbFuncao handlers skip their statistic-versus-function checks and
    ''' stored values are shown as they are.
    ''' </summary>
    Public fblnFlagCtrlAtualizar As Boolean = False
    ''' <summary>
    ''' Mutes the ordering checks of the four date/time pickers while a load sets them one at a
    ''' time.
    ''' </summary>
    Public fblnFlagNaoChecarDataHora As Boolean = False
    ''' <summary>
    ''' Mutes the nUDREndIni/nUDREndFinal range checks during a load. Example: the screen shows
    ''' 0..10 and the row holds 50..60; without this flag, setting the start to 50 first would see
    ''' 10 - 50 &lt; 0, show a message and push the end to 50.
    ''' </summary>
    Public fblnFlagNaoChecarRegistros As Boolean = False
    ''' <summary>
    ''' False after a load that did not complete, so neither closing the form nor any other save
    ''' writes partly loaded values.
    ''' </summary>
    Private fblnRegraCarregada As Boolean = True

    ''' <summary>
    ''' Writes the controls back into the row whose Regra equals pintCanal. The option pairs become
    ''' 0/1 codes, the function combo index is stored plus one, and Media holds 0 for plain sampling
    ''' or the averaging count otherwise. Only an existing row is edited; if no row matches, nothing
    ''' is written, yet True is still returned once the recordset is closed.
    ''' </summary>
    Public Function FunBlnSalvarBDDadosCanal(ByVal pintCanal As Short) As Boolean

        FunBlnSalvarBDDadosCanal = False
        If Not fblnRegraCarregada Then Exit Function

        Dim r As Integer
        Dim strEquipamento As String = ""
        Dim strSqlSelect As String = String.Empty
        Dim rs As DAO.Recordset
        Dim intFormatacao As Integer = 0
        Dim intFifo As Integer = 0

        'SELECIONAR O NOME COM ID DO EQUIPAMENTO SELECIONADO
        Call Sub_GetIDandNomeEqui(r, strEquipamento)

        ' The table name is the equipment name from Sub_GetIDandNomeEqui plus "_Config", and
        ' pintCanal is embedded as a number; for rule 3 the filter reads "WHERE Regra = 3 ;".
        strSqlSelect = "SELECT * FROM " & strEquipamento & "_Config" & " WHERE Regra = " & CStr(pintCanal) & " ;"

        rs = gdbTrab.OpenRecordset(strSqlSelect, DAO.RecordsetTypeEnum.dbOpenDynaset) 'chamada única 

        If (rs.EOF = False) Then
            'EDITAR CADASTRO EXISTENTE 
            rs.Edit() 'cadastro já existente no BD

            'ATUALIZA OS CAMPOS, COLUNAS DA TABELA MODBUS 
            rs.Fields("Regra").Value = pintCanal
            rs.Fields("ID").Value = nUDRID.Value
            ' Combo indices 0..3 are stored as 1..4; FunBlnGetBDDadosCanal subtracts one when
            ' loading.
            rs.Fields("Funcao").Value = cmbFuncao.SelectedIndex + 1

            'FORMATACAO: 0 NORMAL
            '            1 ENCRIPTADO

            If optFormNormal.Checked = True Then
                intFormatacao = 0
            Else
                intFormatacao = 1
            End If

            rs.Fields("Formatacao").Value = intFormatacao

            'FIFO: 0 PARAR FIM ARQUIVO
            '      1 FILA CIRCULAR
            If optFifoPararTermArq.Checked = True Then
                intFifo = 0
            Else
                intFifo = 1
            End If

            rs.Fields("Fifo").Value = intFifo

            ' Media 0 is the sampling marker, so a later load of Media 0 reselects sampling and
            ' disables the count box, whatever nUDQtdeMedia showed.
            If optAmostragem.Checked = True Then
                rs.Fields("Media").Value = 0
            Else
                rs.Fields("Media").Value = nUDQtdeMedia.Value
            End If

            ' The Max/Min combo index is stored as is; index 1 is the value that the 40-register
            ' and function checks react to.
            rs.Fields("Math").Value = cmbMaxMin.SelectedIndex

            rs.Fields("EndInicial").Value = nUDREndIni.Value
            rs.Fields("EndFinal").Value = nUDREndFinal.Value
            rs.Fields("Intervalo").Value = nUDRIntervalo.Value
            ' Date and time live in separate columns fed by separate pickers; loading writes each
            ' back to its own picker.
            rs.Fields("Data_Inicial").Value = dtpRDataInicio.Value
            rs.Fields("Hora_Inicial").Value = dtpRTimeInicio.Value
            rs.Fields("Data_Final").Value = dtpRDataTermino.Value
            rs.Fields("Hora_Final").Value = dtpRTimeTermino.Value
            rs.Fields("NomeArquivo").Value = txtRNomeArquivo.Text
            rs.Update(1) 'atualizar BD 
        End If

        rs.Close()
        FunBlnSalvarBDDadosCanal = True

        ' After the write, the main form is told the opened or saved project has changed.
        If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Function

    ''' <summary>
    ''' Reads the row for pintCanal into locals, using defaults for null columns, then pushes them
    ''' into the controls in an order that keeps the change handlers quiet. fintCanal is set first,
    ''' so even a lookup that finds no row changes which rule a later save targets. When no row
    ''' matches, the controls keep their previous values and the result is still True. Any exception
    ''' closes the recordset and clears fblnRegraCarregada.
    ''' </summary>
    Public Function FunBlnGetBDDadosCanal(ByVal pintCanal As Short) As Boolean

        Dim rs As DAO.Recordset = Nothing
        Try
            FunBlnGetBDDadosCanal = False

            fintCanal = pintCanal

            Dim intR1ID As Integer = 0
            Dim strEquipamento As String = ""
            Dim r As Integer = 0

            Dim intR1Funcao As Integer = 0
            Dim intR1Formatacao As Integer = 0
            Dim intR1Fifo As Integer = 0
            Dim intR1EndIni As Integer = 0
            Dim intR1EndFim As Integer = 0
            Dim intR1Intervalo As Integer = 0
            Dim dtR1DataIni As Date
            Dim dtR1TimeIni As Date
            Dim dtR1DataTerm As Date
            Dim dtR1TimeTerm As Date
            Dim strR1NomeArquivo As String = ""
            Dim intR1Media As Integer = 0
            Dim intMaxMin As Integer = 0
            Dim objTimeSpan As TimeSpan
            'IRA ARMAZENAR O TOTAL DE REGRAS DOS CANAIS 
            Dim strSqlSelect As String

            'SELECIONAR O NOME COM ID DO EQUIPAMENTO SELECIONADO
            Call Sub_GetIDandNomeEqui(r, strEquipamento)

            strSqlSelect = "SELECT * FROM " & strEquipamento & "_Config" & " WHERE Regra = " & CStr(pintCanal) & " ;"

            rs = gdbTrab.OpenRecordset(strSqlSelect, DAO.RecordsetTypeEnum.dbOpenDynaset) 'chamada única 

            If (rs.EOF = False) Then

                ' Null numeric columns keep their zero defaults; a null Funcao leaves 0, which
                ' becomes combo index -1 below and clears the selection.
                If rs.Fields("ID").Value IsNot System.DBNull.Value Then
                    intR1ID = rs.Fields("ID").Value
                End If
                If rs.Fields("Funcao").Value IsNot System.DBNull.Value Then
                    intR1Funcao = rs.Fields("Funcao").Value
                End If
                If rs.Fields("Formatacao").Value IsNot System.DBNull.Value Then
                    intR1Formatacao = rs.Fields("Formatacao").Value
                End If
                If rs.Fields("Fifo").Value IsNot System.DBNull.Value Then
                    intR1Fifo = rs.Fields("Fifo").Value
                End If
                If rs.Fields("EndInicial").Value IsNot System.DBNull.Value Then
                    intR1EndIni = rs.Fields("EndInicial").Value
                End If
                If rs.Fields("EndFinal").Value IsNot System.DBNull.Value Then
                    intR1EndFim = rs.Fields("EndFinal").Value
                End If
                If rs.Fields("Intervalo").Value IsNot System.DBNull.Value Then
                    intR1Intervalo = rs.Fields("Intervalo").Value
                End If
                If rs.Fields("Media").Value IsNot System.DBNull.Value Then
                    intR1Media = rs.Fields("Media").Value
                End If
                If rs.Fields("Math").Value IsNot System.DBNull.Value Then
                    intMaxMin = rs.Fields("Math").Value
                End If
                ' Null dates default to today, a null start time to the current moment, and a null
                ' end time to five hours after now.
                If rs.Fields("Data_Inicial").Value IsNot System.DBNull.Value Then
                    dtR1DataIni = rs.Fields("Data_Inicial").Value
                Else
                    dtR1DataIni = Date.Today
                End If
                If rs.Fields("Hora_Inicial").Value IsNot System.DBNull.Value Then
                    dtR1TimeIni = rs.Fields("Hora_Inicial").Value
                Else
                    dtR1TimeIni = Now()
                End If
                objTimeSpan = New TimeSpan(5, 0, 0)
                If rs.Fields("Data_Final").Value IsNot System.DBNull.Value Then
                    dtR1DataTerm = rs.Fields("Data_Final").Value
                Else
                    dtR1DataTerm = Date.Today
                End If
                If rs.Fields("Hora_Final").Value IsNot System.DBNull.Value Then
                    dtR1TimeTerm = rs.Fields("Hora_Final").Value
                Else
                    dtR1TimeTerm = Now() + objTimeSpan
                End If
                If rs.Fields("NomeArquivo").Value IsNot System.DBNull.Value Then
                    strR1NomeArquivo = rs.Fields("NomeArquivo").Value
                End If

                ' The function and statistics controls are set under fblnFlagCtrlAtualizar so
                ' their handlers don't reject stored combinations. The addresses are set only
                ' after this block, so any unmuted check in those handlers, such as the
                ' 40-register span test, sees the addresses currently on screen.
                fblnFlagCtrlAtualizar = True
                If intR1Media = 0 Then
                    optAmostragem.Checked = True
                    nUDQtdeMedia.Value = 0
                    nUDQtdeMedia.Enabled = False
                Else
                    optMedia.Checked = True
                    nUDQtdeMedia.Value = intR1Media
                    nUDQtdeMedia.Enabled = True
                End If
                ' Stored codes 1..4 map back to combo indices 0..3.
                cmbFuncao.SelectedIndex = intR1Funcao - 1
                cmbMaxMin.SelectedIndex = intMaxMin
                fblnFlagCtrlAtualizar = False

                nUDRID.Value = intR1ID

                ' The muted address handlers also skip their size and label refresh, so both are
                ' redone explicitly further down.
                fblnFlagNaoChecarRegistros = True
                nUDREndIni.Value = intR1EndIni
                nUDREndFinal.Value = intR1EndFim
                nUDRIntervalo.Value = intR1Intervalo
                fblnFlagNaoChecarRegistros = False

                ' With the ordering checks muted, a stored window is shown as is, even one whose
                ' end precedes its start.
                fblnFlagNaoChecarDataHora = True
                dtpRDataInicio.Value = dtR1DataIni
                dtpRTimeInicio.Value = dtR1TimeIni
                dtpRDataTermino.Value = dtR1DataTerm
                dtpRTimeTermino.Value = dtR1TimeTerm
                fblnFlagNaoChecarDataHora = False
                txtRNomeArquivo.Text = strR1NomeArquivo

                If intR1Formatacao = 0 Then
                    optFormNormal.Checked = True
                Else
                    optFormEncript.Checked = True
                End If

                If intR1Fifo = 0 Then
                    optFifoPararTermArq.Checked = True
                Else
                    optFifoFilaCircular.Checked = True
                End If

                ' Recomputes the size estimate for the newly loaded span, interval and Max/Min
                ' choice.
                funbln_CalcTamanhoArquivo()

                ' Same label mapping as cmbFuncao_SelectedIndexChanged: the zero-based address
                ' gets the area offset, so index 2 with start 5 shows "Área 4X: 400006".
                Select Case cmbFuncao.SelectedIndex

                    Case Is = 0
                        lblEndIni.Text = "Área 0X: " & CStr(1 + nUDREndIni.Value)
                        lblEndFinal.Text = "Área 0X: " & CStr(1 + nUDREndFinal.Value)
                    Case Is = 1
                        lblEndIni.Text = "Área 1X: " & CStr(100001 + nUDREndIni.Value)
                        lblEndFinal.Text = "Área 1X: " & CStr(100001 + nUDREndFinal.Value)
                    Case Is = 2
                        lblEndIni.Text = "Área 4X: " & CStr(400001 + nUDREndIni.Value)
                        lblEndFinal.Text = "Área 4X: " & CStr(400001 + nUDREndFinal.Value)
                    Case Is = 3
                        lblEndIni.Text = "Área 3X: " & CStr(300001 + nUDREndIni.Value)
                        lblEndFinal.Text = "Área 3X: " & CStr(300001 + nUDREndFinal.Value)

                End Select

            End If

            rs.Close()

            FunBlnGetBDDadosCanal = True
            fblnRegraCarregada = True
        Catch ex As Exception
            If rs IsNot Nothing Then
                rs.Close()
            End If
            fblnRegraCarregada = False
            FunBlnGetBDDadosCanal = False
        End Try
    End Function

    ''' <summary>
    ''' Looks for a row in the same equipment table whose NomeArquivo equals pstrNomeArquivo. It
    ''' returns True, and sets pintRegra to that row's rule, when the row belongs to a rule other
    ''' than pintCanal. It returns False when no row matches or when the first match is pintCanal's
    ''' own row; only the first matching row is examined.
    ''' </summary>
    Public Function FunBlnCheckRepNomeArquivo(ByVal pstrNomeArquivo As String,
                                            ByVal pintCanal As Short,
                                            ByRef pintRegra As Short) _
                                            As Boolean

        Dim r As Integer = 0
        Dim strEquipamento As String = ""

        'SELECIONAR O NOME COM ID DO EQUIPAMENTO SELECIONADO
        Call Sub_GetIDandNomeEqui(r, strEquipamento)
        'seleciona as variaveis
        Dim strSqlSelect As String

        ' The name is passed as a declared query parameter instead of being concatenated into the
        ' SQL text.
        strSqlSelect = "PARAMETERS pNomeArquivo Text ( 255 ); SELECT * FROM " & strEquipamento & "_Config" & " WHERE NomeArquivo = pNomeArquivo ;"

        Dim qdf As DAO.QueryDef
        ' A QueryDef with an empty name is temporary and is not stored in the database; it is
        ' closed after use.
        qdf = gdbTrab.CreateQueryDef("", strSqlSelect)
        qdf.Parameters("pNomeArquivo").Value = pstrNomeArquivo

        Dim rs As DAO.Recordset
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF = False Then
            If rs.Fields("Regra").Value <> pintCanal Then
                pintRegra = rs.Fields("Regra").Value
                FunBlnCheckRepNomeArquivo = True
            Else
                FunBlnCheckRepNomeArquivo = False
            End If
        Else
            FunBlnCheckRepNomeArquivo = False
        End If

        rs.Close()
        qdf.Close()

    End Function

    ''' <summary>
    ''' Reads NomeArquivo of rule pintRegra into pstrNomeRegra; returns False and leaves the
    ''' argument untouched when the rule has no row.
    ''' </summary>
    Public Function FunBlnGetNomeArquivo _
            (ByVal pintRegra As Short,
             ByRef pstrNomeRegra As String) _
            As Boolean

        Dim r As Integer = 0
        Dim strEquipamento As String = ""

        'SELECIONAR O NOME COM ID DO EQUIPAMENTO SELECIONADO
        Call Sub_GetIDandNomeEqui(r, strEquipamento)

        'seleciona as variaveis
        Dim strSqlSelect As String

        strSqlSelect = "SELECT * FROM " & strEquipamento & "_Config" & " WHERE Regra = " & CStr(pintRegra) & " ;"

        Dim rs As DAO.Recordset
        rs = gdbTrab.OpenRecordset(strSqlSelect, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF = False Then
            pstrNomeRegra = rs.Fields("NomeArquivo").Value
            FunBlnGetNomeArquivo = True
        Else
            FunBlnGetNomeArquivo = False
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' Late-bound VBScript regular expression: six two-digit hex pairs joined by any single
    ''' character, since the unescaped dot matches anything. "00-1a-2B-3c-4D-5e" gives True;
    ''' "001A2B3C4D5E" gives False. With no declared return type, the Boolean comes back as Object.
    ''' </summary>
    Public Function IsMAC(ByVal Mac)
        Dim regex
        regex = New VBScript_RegExp_55.RegExpClass
        regex.Pattern = "^(([0-9a-f]{2}).){5}([0-9a-f]{2})$"
        regex.IgnoreCase = True
        regex.Global = True
        IsMAC = CBool(regex.Test(Mac))
        regex = Nothing
    End Function

    Private Sub Form_Initialize_Renamed()
    End Sub
	
	''' <summary>
	''' Closing the form saves the rule last loaded into fintCanal, unless that load did not complete.
	''' </summary>
	Private Sub frmWED701_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

        Dim blnRet As Boolean
        blnRet = FunBlnSalvarBDDadosCanal(fintCanal)

	End Sub
	
	
	Private Sub frmWork_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim blnRet As Boolean
        blnRet = FunBlnGetBDDadosCanal(1)

    End Sub
	
	
	Private Sub MultiPage1_Change()


		
	End Sub
    Private Sub MMControl1_Done(ByRef NotifyCode As Short)
    End Sub


    Private Sub Frame3_DragDrop _
                (ByRef Source As System.Windows.Forms.Control,
                 ByRef X As Single,
                 ByRef Y As Single)
    End Sub

    Private Sub Picture2_Click()

    End Sub


    Private Sub frmWED701_MouseMove _
                (ByVal sender As Object,
                 ByVal e As System.Windows.Forms.MouseEventArgs) _
                 Handles Me.MouseMove

    End Sub
	
	Private Sub frmWork_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
    End Sub

    Public Function IsValidIPAddress _
        (ByVal strIPAddress As String,
         ByVal pintMac As Integer) _
        As Boolean

        On Error GoTo ErrorHandler

        Dim intI As Integer
        Dim varTemp As Object
        Dim intTemp As Integer

        'Default to False
        IsValidIPAddress = False

        varTemp = Split(strIPAddress, ".")

        If IsArray(varTemp) Then
            If pintMac <> 0 Or varTemp(UBound(varTemp)) <> 0 Then
                'Shouldn't be Loopback nor Broadcast
                For intI = LBound(varTemp) To UBound(varTemp)
                    ' Split on "." always returns an array, so this part count decides the result.
                    intTemp = intTemp + 1
                    varTemp(intI) = CByte(varTemp(intI))
                Next

                If intTemp = 4 Then
                    IsValidIPAddress = True
                End If
            End If
        End If

ErrorHandler:
    End Function

    ''' <summary>
    ''' Lets digits, '.' (46) and backspace (8) through; any other key becomes Chr(0) and is marked
    ''' handled, so the box ignores it.
    ''' </summary>
    Private Sub txtMask_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii <> 46 And KeyAscii <> 8 Then
            If KeyAscii < 48 Or KeyAscii > 57 Then
                KeyAscii = 0
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only digits 48..57 pass; every other key, backspace included, is swallowed.
    ''' </summary>
    Private Sub txtTimeOut_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii < 48 Or KeyAscii > 57 Then
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub _stbGeral_Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdOk_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdEnviar_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdCancel_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub stbGeral_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub

    Private Sub gbFind_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Restricts file names to ASCII letters and digits plus backspace; any other key is replaced
    ''' with Chr(0) and marked handled.
    ''' </summary>
    Private Sub txtRNomeArquivo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRNomeArquivo.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If Not (KeyAscii = 8 Or (KeyAscii >= 48 And KeyAscii <= 57) Or (KeyAscii >= 65 And KeyAscii <= 90) Or (KeyAscii >= 97 And KeyAscii <= 122)) Then
            KeyAscii = 0
        End If

        e.KeyChar = Chr(KeyAscii)

        If (KeyAscii = 0) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' When focus leaves the name box, a name already owned by another rule is refused. After the
    ''' message, the box is refilled with fintCanal's name as currently stored in the table, and
    ''' focus returns to it. Example: rule 2 owns "LOG2" and rule 1 types "LOG2"; the message cites
    ''' rule 2 and the box reverts to rule 1's saved name.
    ''' </summary>
    Private Sub txtRNomeArquivo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRNomeArquivo.LostFocus

        Dim intReg As Integer = 0
        Dim strNomeReg As String = ""
        Dim intFlag As Boolean

        intFlag = FunBlnCheckRepNomeArquivo(txtRNomeArquivo.Text, fintCanal, intReg)

        If intFlag = True Then
            MsgBox("Este nome de arquivo ja esta associado a regra: " & CStr(intReg) & ". Por favor escolha outro nome para esta regra!", MsgBoxStyle.Critical)
            Dim intNomegeo As Boolean = FunBlnGetNomeArquivo(fintCanal, strNomeReg)
            txtRNomeArquivo.Text = strNomeReg

            txtRNomeArquivo.Focus()

        End If

    End Sub

    Private Sub txtRNomeArquivo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRNomeArquivo.TextChanged

    End Sub

    ''' <summary>
    ''' Fires on user edits and also when nUDREndFinal_ValueChanged corrects the start. A correction
    ''' here re-enters the other handler, which then finds a zero span and passes. The checks run in
    ''' order: end before start, span over 127, then span over 40 with statistics active.
    ''' </summary>
    Private Sub nUDREndIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDREndIni.ValueChanged

        If fblnFlagNaoChecarRegistros Then
            Exit Sub
        End If

        ' Here the end is moved to the start: raising the start to 20 while the end is 10 sets the
        ' end to 20.
        If nUDREndFinal.Value - nUDREndIni.Value < 0 Then
            MsgBox("O endereço final deve ser maior que o endereço inicial.", MsgBoxStyle.Information)
            nUDREndFinal.Value = nUDREndIni.Value
        End If

        ' The span is end minus start, so start 0 with end 127 is allowed, while lowering the
        ' start to 0 with end 128 pulls the end down to 0.
        If nUDREndFinal.Value - nUDREndIni.Value > 127 Then
            MsgBox("A quantidade de registros excedeu 127. A quantidade de registros deve estar entre 0 a 127.", MsgBoxStyle.Information)
            nUDREndFinal.Value = nUDREndIni.Value
        End If

        ' Average or Max/Min allows at most 40 registers. The Max/Min combo is reset to
        ' "Nenhum" and sampling mode is selected here.
        If Math.Abs(nUDREndIni.Value - nUDREndFinal.Value) > 40 And (cmbMaxMin.SelectedIndex = 1 Or optMedia.Checked = True) Then
            MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", MsgBoxStyle.Exclamation)
            cmbMaxMin.SelectedIndex = 0 'nenhuma
            optAmostragem.Checked = True

        End If

        ' The size estimate and area labels are refreshed after any correction, so they reflect
        ' the final values.
        funbln_CalcTamanhoArquivo()

        Select Case cmbFuncao.SelectedIndex

            Case Is = 0
                lblEndIni.Text = "Área 0X: " & CStr(1 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 0X: " & CStr(1 + nUDREndFinal.Value)


            Case Is = 1
                lblEndIni.Text = "Área 1X: " & CStr(100001 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 1X: " & CStr(100001 + nUDREndFinal.Value)

            Case Is = 2
                lblEndIni.Text = "Área 4X: " & CStr(400001 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 4X: " & CStr(400001 + nUDREndFinal.Value)

            Case Is = 3
                lblEndIni.Text = "Área 3X: " & CStr(300001 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 3X: " & CStr(300001 + nUDREndFinal.Value)

        End Select

    End Sub

    ''' <summary>
    ''' Estimates the log file size in KB for one hour of recording and shows it in txtTamArq,
    ''' rounded to one decimal.
    ''' </summary>
    Function funbln_CalcTamanhoArquivo() As Boolean

        Dim intTamFileTotal As Integer = 0
        Dim intTamFileTamReg As Integer = System.Convert.ToInt32(Math.Abs(nUDREndFinal.Value - nUDREndIni.Value))
        Dim intTamFileheadGeral As Integer = 2
        Dim intTamHead As Integer = 41
        Dim intIntervalo As Integer = 3600
        Dim intIntervaloReg As Integer = System.Convert.ToInt32(nUDRIntervalo.Value)
        Dim intTamFileByteReg As Integer = 0

        ' Max/Min (index 1) uses 7 bytes per register; every other choice uses 21.
        If cmbMaxMin.SelectedIndex = 1 Then
            intTamFileByteReg = 7
        Else
            intTamFileByteReg = 21
        End If


        ' Two blocks of bytes-per-register times span, plus a 2-byte header, plus per sample a
        ' 41-byte header and one block, times samples per hour (3600 / interval). Span 10,
        ' interval 60, no Max/Min: 2*21*10 + 2 + (41 + 210)*60 = 15482 bytes, shown as 15.1. The
        ' Double sum is rounded into the Integer, and the interval must be nonzero, since a zero
        ' divisor makes the quotient infinite and the conversion overflows.
        intTamFileTotal = 2 * intTamFileByteReg * intTamFileTamReg + intTamFileheadGeral + (intTamHead + intTamFileByteReg * intTamFileTamReg) * (CDbl(intIntervalo) / CDbl(intIntervaloReg))

        txtTamArq.Text = CStr(Math.Round(intTamFileTotal / 1024, 1))

    End Function

    ''' <summary>
    ''' Mirror of nUDREndIni_ValueChanged, except that corrections move the start to the end:
    ''' lowering the end below the start, or raising it more than 127 above, sets the start equal to
    ''' the end.
    ''' </summary>
    Private Sub nUDREndFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDREndFinal.ValueChanged

        If fblnFlagNaoChecarRegistros Then
            Exit Sub
        End If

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
            cmbMaxMin.SelectedIndex = 0 'nenhuma
            optAmostragem.Checked = True

        End If

        funbln_CalcTamanhoArquivo()

        Select Case cmbFuncao.SelectedIndex

            Case Is = 0
                lblEndIni.Text = "Área 0X: " & CStr(1 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 0X: " & CStr(1 + nUDREndFinal.Value)


            Case Is = 1
                lblEndIni.Text = "Área 1X: " & CStr(100001 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 1X: " & CStr(100001 + nUDREndFinal.Value)

            Case Is = 2
                lblEndIni.Text = "Área 4X: " & CStr(400001 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 4X: " & CStr(400001 + nUDREndFinal.Value)

            Case Is = 3
                lblEndIni.Text = "Área 3X: " & CStr(300001 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 3X: " & CStr(300001 + nUDREndFinal.Value)

        End Select


    End Sub

    ''' <summary>
    ''' Interval changes affect only the size estimate; this handler is not muted, so a load
    ''' refreshes the size as soon as the interval is set.
    ''' </summary>
    Private Sub nUDRIntervalo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDRIntervalo.ValueChanged

        funbln_CalcTamanhoArquivo()


    End Sub

    ''' <summary>
    ''' Outside a load, checking averaging is refused for function indices 0 and 1, and it is undone
    ''' when the current span exceeds 40 registers. Unchecking just disables the count box.
    ''' </summary>
    Private Sub optMedia_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMedia.CheckedChanged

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

            ' This span test also runs during a load and sees whatever addresses are on screen at
            ' that moment.
            If Math.Abs(nUDREndIni.Value - nUDREndFinal.Value) > 40 Then
                MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", MsgBoxStyle.Exclamation)
                optAmostragem.Checked = True
                Exit Sub

            End If

        Else

            nUDQtdeMedia.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' All four picker handlers share one rule: the end date may not precede the start date, and on
    ''' equal dates the end time of day may not precede the start time. A correction sets the end
    ''' picker to the start value, which re-enters its handler and then passes. Example: same day,
    ''' start 14:00, end 09:00, so the end time becomes 14:00.
    ''' </summary>
    Private Sub dtpRDataTermino_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRDataTermino.ValueChanged

        If fblnFlagNaoChecarDataHora Then
            Exit Sub
        End If

        If (dtpRDataTermino.Value < dtpRDataInicio.Value) Then
            MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
            dtpRDataTermino.Value = dtpRDataInicio.Value
            Exit Sub

        ElseIf dtpRDataTermino.Value = dtpRDataInicio.Value And dtpRTimeTermino.Value.TimeOfDay < dtpRTimeInicio.Value.TimeOfDay Then
            MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
            dtpRTimeTermino.Value = dtpRTimeInicio.Value
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same rule, run when the start date changes; only the end pickers are ever corrected, never
    ''' the start.
    ''' </summary>
    Private Sub dtpRDataInicio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRDataInicio.ValueChanged

        If fblnFlagNaoChecarDataHora Then
            Exit Sub
        End If

        If (dtpRDataTermino.Value < dtpRDataInicio.Value) Then
            MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
            dtpRDataTermino.Value = dtpRDataInicio.Value
            Exit Sub

        ElseIf dtpRDataTermino.Value = dtpRDataInicio.Value And dtpRTimeTermino.Value.TimeOfDay < dtpRTimeInicio.Value.TimeOfDay Then
            MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
            dtpRTimeTermino.Value = dtpRTimeInicio.Value
            Exit Sub
        End If

    End Sub

    Private Sub dtpRTimeInicio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRTimeInicio.ValueChanged

        If fblnFlagNaoChecarDataHora Then
            Exit Sub
        End If

        If (dtpRDataTermino.Value < dtpRDataInicio.Value) Then
            MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
            dtpRDataTermino.Value = dtpRDataInicio.Value
            Exit Sub

        ElseIf dtpRDataTermino.Value = dtpRDataInicio.Value And dtpRTimeTermino.Value.TimeOfDay < dtpRTimeInicio.Value.TimeOfDay Then
            MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
            dtpRTimeTermino.Value = dtpRTimeInicio.Value
            Exit Sub
        End If

    End Sub

    Private Sub dtpRTimeTermino_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRTimeTermino.ValueChanged

        If fblnFlagNaoChecarDataHora Then
            Exit Sub
        End If

        If (dtpRDataTermino.Value < dtpRDataInicio.Value) Then
            MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
            dtpRDataTermino.Value = dtpRDataInicio.Value
            Exit Sub

        ElseIf dtpRDataTermino.Value = dtpRDataInicio.Value And dtpRTimeTermino.Value.TimeOfDay < dtpRTimeInicio.Value.TimeOfDay Then
            MsgBox("A data/hora final deve ser maior ou igual a data inicial.", MsgBoxStyle.Exclamation)
            dtpRTimeTermino.Value = dtpRTimeInicio.Value
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Outside a load, rejects Max/Min (index 1) for function indices 0 and 1, then enforces the
    ''' 40-register span for Max/Min. Resetting SelectedIndex to 0 re-enters this handler, where
    ''' index 0 passes both checks. A null sender or e raises ArgumentNullException.
    ''' </summary>
    Private Sub cmbMaxMin_SelectedIndexChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles cmbMaxMin.SelectedIndexChanged

        If sender Is Nothing Then
            Throw (New System.ArgumentNullException("sender", "sender is nothing."))
        End If
        If e Is Nothing Then
            Throw (New System.ArgumentNullException("e", "e is nothing."))
        End If

        If fblnFlagCtrlAtualizar = False Then
            With cmbFuncao
                If (.SelectedIndex = 0 Or .SelectedIndex = 1) And cmbMaxMin.SelectedIndex = 1 Then
                    MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", MsgBoxStyle.Information)
                    optAmostragem.Checked = True
                    nUDQtdeMedia.Enabled = False
                    cmbMaxMin.SelectedIndex = 0

                    Exit Sub
                End If
            End With
        End If

        If Math.Abs(nUDREndIni.Value - nUDREndFinal.Value) > 40 And cmbMaxMin.SelectedIndex = 1 Then
            MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", MsgBoxStyle.Exclamation)
            cmbMaxMin.SelectedIndex = 0 'nenhuma

        End If

    End Sub

    ''' <summary>
    ''' Sets the start to today and the current time; the pickers' own handlers then re-check the
    ''' window and may move the end date or time up to the new start.
    ''' </summary>
    Private Sub cmdAgoraIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgoraIni.Click

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            dtpRDataInicio.Value = Date.Today
            dtpRTimeInicio.Value = Now()
        End If

    End Sub

    ''' <summary>
    ''' Sets the end to now; if that precedes the start, the picker handlers push the end to the
    ''' start.
    ''' </summary>
    Private Sub cmdAgoraFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgoraFin.Click

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            dtpRDataTermino.Value = Date.Today
            dtpRTimeTermino.Value = Now()
        End If

    End Sub

    ''' <summary>
    ''' Updates the area labels for the new function. For indices 0 and 1, which the messages name
    ''' Read Coil and Read Discrete Inputs, any active statistic is reset outside a load: Max/Min
    ''' goes to none and sampling is selected.
    ''' </summary>
    Private Sub cmbFuncao_SelectedIndexChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles cmbFuncao.SelectedIndexChanged

        Select Case cmbFuncao.SelectedIndex

            ' Offsets follow Modbus reference numbering, each added to the zero-based address: 0X
            ' from 1, 1X from 100001, 4X from 400001 and 3X from 300001. Note that index 2 maps to
            ' 4X and index 3 to 3X.
            Case Is = 0
                lblEndIni.Text = "Área 0X: " & CStr(1 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 0X: " & CStr(1 + nUDREndFinal.Value)

                If fblnFlagCtrlAtualizar = False Then
                    If cmbMaxMin.SelectedIndex > 0 Or optAmostragem.Checked = False Then

                        MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", MsgBoxStyle.Information)
                        cmbMaxMin.SelectedIndex = 0
                        optAmostragem.Checked = True

                        Exit Sub
                    End If
                End If

            Case Is = 1
                lblEndIni.Text = "Área 1X: " & CStr(100001 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 1X: " & CStr(100001 + nUDREndFinal.Value)

                If fblnFlagCtrlAtualizar = False Then
                    If cmbMaxMin.SelectedIndex > 0 Or optAmostragem.Checked = False Then

                        MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", MsgBoxStyle.Information)
                        cmbMaxMin.SelectedIndex = 0
                        optAmostragem.Checked = True

                        Exit Sub
                    End If
                End If

            Case Is = 2
                lblEndIni.Text = "Área 4X: " & CStr(400001 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 4X: " & CStr(400001 + nUDREndFinal.Value)

            Case Is = 3
                lblEndIni.Text = "Área 3X: " & CStr(300001 + nUDREndIni.Value)
                lblEndFinal.Text = "Área 3X: " & CStr(300001 + nUDREndFinal.Value)

        End Select

    End Sub


End Class
