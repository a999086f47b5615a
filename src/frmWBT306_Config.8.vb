' Partial form logic that edits the RS line table in dgViewLinRS, queues Modbus request frames,
' and refreshes status and timer displays. The three sort handlers copy a leading block of grid
' rows into a temporary DAO table "RS_Temp" in gdbTrab. They read the rows back in a new order and
' overwrite the same grid rows. The move handlers swap a row with its neighbour through the
' fdgvAuxLin buffer. The send, on and off handlers run only when bit 0 of gintOnLineStatus is set,
' and each appends one frame to the shared gAsyncCmmdSend array; nothing is transmitted here. The
' status and timer functions are Public so other code can refresh the form.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic

Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    'Variáveis privadas

    ' Ordenação
    Private Sub MnuOrdenarDecrescenteLIN_RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarDecrescenteLIN_RS.Click, cmdOrdenarDecrescenteLIN_RS.Click
        Dim intQtdeLinhas As Integer
        Dim dblTabDefCliente As DAO.TableDef
        Dim dbfCliente As DAO.Field
        Dim rrsCliente As DAO.Recordset
        Dim strSQL As String

        intQtdeLinhas = 50

        Try
            ' InputBox returns text that Option Strict Off converts to Integer implicitly.
            ' Non-numeric input, or the empty text from Cancel, throws and lands in the Catch.
            intQtdeLinhas = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            ' Turns the row count typed by the user into the last zero-based row index: entering
            ' 15 gives 14, so rows 0 to 14 are sorted.
            intQtdeLinhas -= 1
        Catch objException As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Return
        End Try
        ' Only an endpoint past the last grid row is rejected. Zero or a negative entry passes but
        ' leaves the copy loop empty, so the grid is unchanged.
        If intQtdeLinhas > dgViewLinRS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Return
        End If

        Application.UseWaitCursor = True
        '==============================

        '---- Apaga a tabela temporária  se existe 
        Call ModSub_DeletaTabela(gdbTrab, "RS_Temp")
        '---- copia propriedades da tabela
        dblTabDefCliente = New DAO.TableDef
        ' The table is deleted and rebuilt on every sort, so it always starts empty. It has two
        ' 16-bit dbInteger fields matching grid cells 1 and 2.
        With dblTabDefCliente
            .Name = "RS_Temp"
            dbfCliente = New DAO.Field
            With dbfCliente
                .Name = "LINI_RS"
                .Type = DAO.DataTypeEnum.dbInteger
                .Size = 2
            End With
            .Fields.Append(dbfCliente)
            '
            dbfCliente = New DAO.Field
            With dbfCliente
                .Name = "LINOUT_RS"
                .Type = DAO.DataTypeEnum.dbInteger
                .Size = 2
            End With
            .Fields.Append(dbfCliente)
        End With
        ' Appending the TableDef creates the table in gdbTrab; this must happen before the
        ' recordset below can open it.
        gdbTrab.TableDefs.Append(dblTabDefCliente)

        rrsCliente = gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Atualização do conteúdo da tabela através dos dados gravados no dgrid

        For intI As Integer = 0 To intQtdeLinhas
            ' Only cells 1 and 2 are copied. Cell 0 is neither read nor rewritten, so it stays
            ' with its row position while the values move.
            rrsCliente.AddNew()
            rrsCliente.Fields!LINI_RS.Value = dgViewLinRS.Rows(intI).Cells(1).Value
            rrsCliente.Fields!LINOUT_RS.Value = dgViewLinRS.Rows(intI).Cells(2).Value
            rrsCliente.Update()
        Next

        rrsCliente.Close()

        ' Only the copied rows are in the table, so the sort cannot pull in values from rows after
        ' the endpoint. Rows with equal keys have no defined order here.
        strSQL = "SELECT * FROM RS_Temp ORDER BY LINI_RS DESC ;"
        ' SELECT command For Array
        rrsCliente = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rrsCliente.EOF Then
            Dim I As Integer
            I = 0
            Do While Not rrsCliente.EOF
                dgViewLinRS.Rows(I).Cells(1).Value = rrsCliente.Fields("LINI_RS").Value
                dgViewLinRS.Rows(I).Cells(2).Value = rrsCliente.Fields("LINOUT_RS").Value

                I += 1
                rrsCliente.MoveNext()
            Loop
        End If

        ' RS_Temp is left in the database after the sort; the next sort deletes it before
        ' rebuilding it.
        rrsCliente.Close()


        '===============
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Same steps as the descending input-column sort, but orders the first N rows by the output
    ''' column (cell 2) ascending.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLINO_RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarCrescenteLINO_RS.Click, cmdOrdenarCrescenteLINO_RS.Click
        Dim intQtdeLinhas As Integer
        Dim dblTabDefCliente As DAO.TableDef
        Dim dbfCliente As DAO.Field
        Dim rrsCliente As DAO.Recordset
        Dim strSQL As String

        intQtdeLinhas = 50

        Try
            intQtdeLinhas = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            intQtdeLinhas -= 1
        Catch objException As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Return
        End Try
        If intQtdeLinhas > dgViewLinRS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Return
        End If

        Application.UseWaitCursor = True
        '==============================

        '---- Apaga a tabela temporária  se existe 
        Call ModSub_DeletaTabela(gdbTrab, "RS_Temp")

        '---- copia propriedades da tabela
        dblTabDefCliente = New DAO.TableDef
        With dblTabDefCliente
            .Name = "RS_Temp"
            dbfCliente = New DAO.Field
            With dbfCliente
                .Name = "LINI_RS"
                .Type = DAO.DataTypeEnum.dbInteger
                .Size = 2
            End With
            .Fields.Append(dbfCliente)
            '
            dbfCliente = New DAO.Field
            With dbfCliente
                .Name = "LINOUT_RS"
                .Type = DAO.DataTypeEnum.dbInteger
                .Size = 2
            End With
            .Fields.Append(dbfCliente)
        End With
        gdbTrab.TableDefs.Append(dblTabDefCliente)

        rrsCliente = gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Atualização do conteúdo da tabela através dos dados gravados no dgrid

        For intI As Integer = 0 To intQtdeLinhas
            rrsCliente.AddNew()
            rrsCliente.Fields!LINI_RS.Value = dgViewLinRS.Rows(intI).Cells(1).Value
            rrsCliente.Fields!LINOUT_RS.Value = dgViewLinRS.Rows(intI).Cells(2).Value
            rrsCliente.Update()
        Next

        rrsCliente.Close()

        ' Ascending by LINOUT_RS: output values 7, 3, 5 come back as 3, 5, 7, each keeping its
        ' paired input value.
        strSQL = "SELECT * FROM RS_Temp ORDER BY LINOUT_RS ASC ;"
        ' SELECT command For Array
        rrsCliente = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rrsCliente.EOF Then
            Dim I As Integer
            I = 0
            Do While Not rrsCliente.EOF
                dgViewLinRS.Rows(I).Cells(1).Value = rrsCliente.Fields("LINI_RS").Value
                dgViewLinRS.Rows(I).Cells(2).Value = rrsCliente.Fields("LINOUT_RS").Value

                I += 1
                rrsCliente.MoveNext()
            Loop
        End If

        rrsCliente.Close()


        '===============
        Application.UseWaitCursor = False

    End Sub


    ''' <summary>
    ''' Same steps again, ordering the first N rows by the output column (cell 2) descending.
    ''' </summary>
    Private Sub MnuOrdenarDecrescenteLINO_RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarDecrescenteLINO_RS.Click, cmdOrdenarDecrescenteLINO_RS.Click
        Dim intQtdeLinhas As Integer
        Dim dblTabDefCliente As DAO.TableDef
        Dim dbfCliente As DAO.Field
        Dim rrsCliente As DAO.Recordset
        Dim strSQL As String

        intQtdeLinhas = 50

        Try
            intQtdeLinhas = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            intQtdeLinhas -= 1
        Catch objException As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Return
        End Try
        If intQtdeLinhas > dgViewLinRS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Return
        End If

        Application.UseWaitCursor = True
        '==============================

        '---- Apaga a tabela temporária  se existe 
        Call ModSub_DeletaTabela(gdbTrab, "RS_Temp")

        '---- copia propriedades da tabela
        dblTabDefCliente = New DAO.TableDef
        With dblTabDefCliente
            .Name = "RS_Temp"
            dbfCliente = New DAO.Field
            With dbfCliente
                .Name = "LINI_RS"
                .Type = DAO.DataTypeEnum.dbInteger
                .Size = 2
            End With
            .Fields.Append(dbfCliente)
            '
            dbfCliente = New DAO.Field
            With dbfCliente
                .Name = "LINOUT_RS"
                .Type = DAO.DataTypeEnum.dbInteger
                .Size = 2
            End With
            .Fields.Append(dbfCliente)
        End With
        gdbTrab.TableDefs.Append(dblTabDefCliente)

        rrsCliente = gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Atualização do conteúdo da tabela através dos dados gravados no dgrid

        For intI As Integer = 0 To intQtdeLinhas
            rrsCliente.AddNew()
            rrsCliente.Fields!LINI_RS.Value = dgViewLinRS.Rows(intI).Cells(1).Value
            rrsCliente.Fields!LINOUT_RS.Value = dgViewLinRS.Rows(intI).Cells(2).Value
            rrsCliente.Update()
        Next

        rrsCliente.Close()

        ' Descending by LINOUT_RS: output values 3, 7, 5 come back as 7, 5, 3.
        strSQL = "SELECT * FROM RS_Temp ORDER BY LINOUT_RS DESC ;"

        ' SELECT command For Array
        rrsCliente = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rrsCliente.EOF Then
            Dim I As Integer
            I = 0
            Do While Not rrsCliente.EOF
                dgViewLinRS.Rows(I).Cells(1).Value = rrsCliente.Fields("LINI_RS").Value
                dgViewLinRS.Rows(I).Cells(2).Value = rrsCliente.Fields("LINOUT_RS").Value

                I += 1
                rrsCliente.MoveNext()
            Loop
        End If

        rrsCliente.Close()


        '===============
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Swaps the values of the current row with the row above it and moves the selection up with
    ''' them.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRS_MoveUPLine.Click
        Dim I As Integer
        Dim intLinIndexRS As Integer
        Dim intColIndexRS_In As Integer
        Dim dgvAuxRS As DataGridView
        Dim I_aux As Integer

        ' CurrentCellAddress gives (-1, -1) when no cell is current, so Y = -1 means nothing to
        ' move.
        intLinIndexRS = dgViewLinRS.CurrentCellAddress.Y
        intColIndexRS_In = dgViewLinRS.CurrentCellAddress.X

        If intLinIndexRS >= 0 Then dgViewLinRS.Rows(intLinIndexRS).Selected = True

        ' Row 0 has no row above it, and -1 has no current row; both leave the grid untouched.
        If (intLinIndexRS = 0 Or intLinIndexRS = -1) Then
            Exit Sub
        End If

        Application.UseWaitCursor = True
        ' Faz a cópia da variável global dgViewLinRS para dgvAuxRS
        dgvAuxRS = New DataGridView
        ' Snapshots every row's two values before the swap, so the second write below still reads
        ' the original value. fdgvAuxLin is indexed by grid row and must hold at least as many
        ' entries as the grid has rows.
        For I = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(I).sintLinIn = CSng(dgViewLinRS.Rows(I).Cells(1).Value)
            fdgvAuxLin(I).sintLinOut = CSng(dgViewLinRS.Rows(I).Cells(2).Value)
        Next

        ' Writes the current row's pair into the row above, then the pair above into the current
        ' row, completing the swap.
        dgViewLinRS.Rows(intLinIndexRS - 1).Cells(1).Value = fdgvAuxLin(intLinIndexRS).sintLinIn
        dgViewLinRS.Rows(intLinIndexRS - 1).Cells(2).Value = fdgvAuxLin(intLinIndexRS).sintLinOut
        ' 
        dgViewLinRS.Rows(intLinIndexRS).Cells(1).Value = fdgvAuxLin(intLinIndexRS - 1).sintLinIn
        dgViewLinRS.Rows(intLinIndexRS).Cells(2).Value = fdgvAuxLin(intLinIndexRS - 1).sintLinOut

        ' Moving the current cell along with the values lets repeated clicks keep moving the same
        ' line upward.
        dgViewLinRS.CurrentCell = dgViewLinRS.Rows(intLinIndexRS - 1).Cells(0)

        dgViewLinRS.Rows(intLinIndexRS - 1).Selected = True

        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler: swaps the current row with the row below it and follows it
    ''' down.
    ''' </summary>
    Private Sub cmdRS_MoveDownLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRS_MoveDownLine.Click
        Dim I As Integer
        Dim intLinIndexRS As Integer
        Dim intColIndexRS_In As Integer
        Dim dgvAuxRS As DataGridView

        intLinIndexRS = dgViewLinRS.CurrentCellAddress.Y
        intColIndexRS_In = dgViewLinRS.CurrentCellAddress.X

        If intLinIndexRS >= 0 Then dgViewLinRS.Rows(intLinIndexRS).Selected = True

        ' Row index 49 is treated as the last row that has no row below it; -1 means no current
        ' cell.
        If ((intLinIndexRS = 49) Or (intLinIndexRS = -1)) Then
            Exit Sub
        End If

        Application.UseWaitCursor = True


        ' Faz a cópia da variável global dgViewLinRS para dgvAuxRS
        dgvAuxRS = New DataGridView
        For I = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(I).sintLinIn = CSng(dgViewLinRS.Rows(I).Cells(1).Value)
            fdgvAuxLin(I).sintLinOut = CSng(dgViewLinRS.Rows(I).Cells(2).Value)
        Next

        ' Uses the fdgvAuxLin snapshot taken above, so both rows receive the other's original
        ' values.
        dgViewLinRS.Rows(intLinIndexRS + 1).Cells(1).Value = fdgvAuxLin(intLinIndexRS).sintLinIn
        dgViewLinRS.Rows(intLinIndexRS + 1).Cells(2).Value = fdgvAuxLin(intLinIndexRS).sintLinOut

        dgViewLinRS.Rows(intLinIndexRS).Cells(1).Value = fdgvAuxLin(intLinIndexRS + 1).sintLinIn
        dgViewLinRS.Rows(intLinIndexRS).Cells(2).Value = fdgvAuxLin(intLinIndexRS + 1).sintLinOut

        ' The current cell follows the moved values, so repeated clicks walk the same line down.
        dgViewLinRS.CurrentCell = dgViewLinRS.Rows(intLinIndexRS + 1).Cells(0)

        dgViewLinRS.Rows(intLinIndexRS + 1).Selected = True

        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Empty handler: selecting this option runs no code here.
    ''' </summary>
    Private Sub optCtrlLinHabilita_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCtrlLinHabilita.CheckedChanged

    End Sub

    Private Sub optCtrlLinDesabi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCtrlLinDesabi.CheckedChanged

    End Sub

    ''' <summary>
    ''' Saves the DA1, DA2 and DA4 settings and queues one Modbus write of four consecutive
    ''' registers starting at the DA1 offset.
    ''' </summary>
    Private Sub cmdSendCmdDAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdDAs.Click
        Dim lngCmmdSendCount As Long
        Dim strStrToSend As String

        Dim strParam As String

        Dim blnOk As Boolean

        Dim sngDU2 As Single
        Dim sngDU1 As Single

        Dim sngDU4 As Single

        Dim sngDA2 As Single
        Dim sngCompValue As Single
        ' Bit 0 of gintOnLineStatus must be set. Otherwise the handler returns before saving
        ' anything or queueing a frame.
        If (gintOnLineStatus And 1) = 0 Then
            Exit Sub
        End If

        strStrToSend = ""
        blnOk = False

        sngDU1 = nDUDA1.Value

        If sngDU1 < 0 Then
            ' Maps a negative value to its 16-bit two's complement: -300 becomes 65536 - 300 =
            ' 65236, later sent as bytes 254 and 212.
            sngDU1 = 65536 - (sngDU1 * -1)
        End If

        ' Each value is stored in the configuration through MDBFunInt_UpdateConfigWBT306 under its
        ' mnemonic before the frame is built.
        If MDBFunInt_UpdateConfigWBT306("DA1", sngDU1) > 0 Then
        Else
            blnOk = False
        End If

        sngDU2 = nDUDA2.Value
        If (sngDU2 < 0) Then
            sngDU2 = 65536 - (sngDU2 * -1)
        End If

        If MDBFunInt_UpdateConfigWBT306("DA2", sngDU2) > 0 Then
        Else
            blnOk = False
        End If
        ' nova
        sngDU4 = 0

        ' The third register (sngDU4) is always sent as 0. The DA4 control's value goes into the
        ' fourth register instead.
        sngCompValue = nDUDA4.Value

        If sngCompValue < 0 Then
            sngCompValue = 65536 - (sngCompValue * -1)
        End If

        If MDBFunInt_UpdateConfigWBT306("DA4", sngCompValue) > 0 Then
        Else
            blnOk = False
        End If

        lngCmmdSendCount = 0
        strStrToSend = ""
        ' Grows the shared queue by one slot, and ReDim Preserve keeps earlier queued commands.
        ' For example, UBound 3 gives slot 4.
        lngCmmdSendCount = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngCmmdSendCount)

        strStrToSend = ""
        ' Each value becomes two characters, high byte first: 65236 \ 256 = 254 and 65236 Mod 256
        ' = 212. The result is 8 data bytes.
        strStrToSend = Chr(CInt(CLng(sngDU1) \ 256)) & Chr(sngDU1 Mod 256) _
                        & Chr(CInt(CLng(sngDU2) \ 256)) & Chr(sngDU2 Mod 256) _
                        & Chr(CInt(CLng(sngDU4) \ 256)) & Chr(sngDU4 Mod 256) _
                        & Chr(CInt(CLng(sngCompValue) \ 256)) & Chr(sngCompValue Mod 256)

        Dim intPar As Integer

        intPar = MDBFunInt_GetOffsetWBT306("DA1")
        ' Frame layout: device ID, function 16 (write multiple registers), start offset high and
        ' low, register count 0 and 4, byte count 8, then the 8 data bytes.
        strParam = Chr(gbytID) & Chr(16) & Chr(intPar \ 256) & Chr(intPar Mod 256) & Chr(0) & Chr(4) & Chr(8) & strStrToSend

        gAsyncCmmdSend(lngCmmdSendCount).Buffer = strParam
        gAsyncCmmdSend(lngCmmdSendCount).TimeOut = 1000
        ' Queued with a 1000 timeout and command index 559. The handlers that send the queue
        ' identify the request by this index.
        gAsyncCmmdSend(lngCmmdSendCount).CommandIndex = 559

    End Sub

    ''' <summary>
    ''' Empty handler: the value is read only when cmdSendCmdDAs is clicked.
    ''' </summary>
    Private Sub nDUDA1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nDUDA1_.ValueChanged

    End Sub

    ''' <summary>
    ''' Queues a single-register write of the value 8 to the register whose offset is stored under
    ''' mnemonic RSA.
    ''' </summary>
    Private Sub btnLiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiga.Click

        Dim strStrToSend As String
        Dim lngCmmdSendCount As Long

        ' Verifica Disposivo OnLine 
        If (gintOnLineStatus And 1) = 0 Then
            Exit Sub
        End If

        strStrToSend = ""

        Dim intIDEqui As Integer
        Dim strNomeEqui As String

        Dim strSql As String
        Dim rrsTable As DAO.Recordset

        intIDEqui = 0
        strNomeEqui = ""
        strSql = ""

        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)


        ' Any "]" is removed from the equipment name so it cannot close the bracketed table name
        ' early. The table read is "<name>_Modbus".
        strSql = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'RSA' ; "
        rrsTable = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim intOffset As Integer

        intOffset = 0

        ' Without an RSA row there is no register to write, so a localized warning is shown and
        ' nothing is queued.
        If Not rrsTable.EOF Then
            intOffset = rrsTable.Fields("Offset").Value
        Else
            'validar existencia do offset adequado
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            rrsTable.Close()
            Exit Sub
        End If

        rrsTable.Close()

        lngCmmdSendCount = UBound(gAsyncCmmdSend) + 1

        ReDim Preserve gAsyncCmmdSend(lngCmmdSendCount)

        ' Frame: device ID, function 6 (write single register), offset high and low, then value 0
        ' and 8. For offset 300 the offset bytes are 1 and 44.
        strStrToSend = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(8)
        gAsyncCmmdSend(lngCmmdSendCount).Buffer = strStrToSend
        gAsyncCmmdSend(lngCmmdSendCount).TimeOut = 1000
        ' Command index 154 distinguishes this "on" request from the "off" request (424), which
        ' writes the value 2 to the same register.
        gAsyncCmmdSend(lngCmmdSendCount).CommandIndex = 154
    End Sub

    ''' <summary>
    ''' Same lookup and queueing as the on handler, but the register value is 2.
    ''' </summary>
    Private Sub btnDesliga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesliga.Click
        Dim strStrToSend As String
        Dim lngCmmdSendCount As Long

        ' Verifica Disposivo OnLine 
        If (gintOnLineStatus And 1) = 0 Then
            Exit Sub
        End If

        strStrToSend = ""

        Dim intIDEqui As Integer
        Dim strNomeEqui As String

        Dim strSql As String
        Dim rrsTable As DAO.Recordset

        intIDEqui = 0
        strNomeEqui = ""
        strSql = ""

        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        strSql = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'RSA' ; "
        rrsTable = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim intOffset As Integer

        intOffset = 0

        If Not rrsTable.EOF Then
            intOffset = rrsTable.Fields("Offset").Value
        Else
            'validar existencia do offset adequado
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            rrsTable.Close()
            Exit Sub
        End If

        rrsTable.Close()

        lngCmmdSendCount = UBound(gAsyncCmmdSend) + 1

        ReDim Preserve gAsyncCmmdSend(lngCmmdSendCount)

        ' Value bytes 0 and 2 are what separate this frame from the on frame, which ends with 0
        ' and 8.
        strStrToSend = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(2)
        gAsyncCmmdSend(lngCmmdSendCount).Buffer = strStrToSend
        gAsyncCmmdSend(lngCmmdSendCount).TimeOut = 1000
        gAsyncCmmdSend(lngCmmdSendCount).CommandIndex = 424
    End Sub

    ''' <summary>
    ''' Refreshes txtStatus from funbln_GetStatusAlarm. It returns False if the lookup fails or
    ''' anything throws, and then leaves the display unchanged.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim intIDEqui As Integer
        Dim intStatusEqui As Integer
        Dim intTipoEqui As Integer

        Try
            If funbln_GetStatusAlarm(intIDEqui, intStatusEqui, intTipoEqui) Then
                ' The status value in intStatusEqui is shown only when the lookup reports success.
                AtualizaStatus(intStatusEqui)
                Return True
            Else
                Return False
            End If
        Catch objException As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Refreshes the three timer text boxes, but only for equipment ID 34; any other equipment
    ''' returns False and leaves the boxes untouched.
    ''' </summary>
    Public Function funblnUpdateStatusTimer() As Boolean
        Dim intIDEqui As Integer
        Dim strNomeEqui As String

        intIDEqui = 0
        strNomeEqui = ""

        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        If intIDEqui <> 34 Then
            Return False
        End If

        Dim dblTimerInterval As Double
        Dim intTimerInjection As Integer
        Dim intTimerUnfreeze As Integer

        dblTimerInterval = 0
        intTimerInjection = 0
        intTimerUnfreeze = 0

        Try
            ' The three values start at 0. A mnemonic missing from the table therefore shows as 0
            ' while the function still returns True.
            If funbln_GetStatusTimer(dblTimerInterval, intTimerInjection, intTimerUnfreeze) Then
                txtTempIntervalo.Text = dblTimerInterval
                txtTempInj.Text = intTimerInjection
                txtTempDesc.Text = intTimerUnfreeze
                Return True
            Else
                Return False
            End If
        Catch objException As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the CA, INJT and DESCT values from "&lt;name&gt;_Modbus" in one query and fills the
    ''' three ByRef parameters. It returns False when no row matches or on any error.
    ''' </summary>
    Private Function funbln_GetStatusTimer(ByRef timerInterval As Double, ByRef timerInjection As Integer, ByRef timerUnfreeze As Integer) As Boolean
        Dim strSql As String
        Dim rrsTable As DAO.Recordset
        Dim intIDEqui As Integer
        Dim strNomeEqui As String

        Try
            strSql = ""
            intIDEqui = 0
            strNomeEqui = ""
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            ' Seleciona Config Modbus 
            strSql = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'CA' or " & _
                                                                   "Mnemonico = 'INJT' or " & _
                                                                   "Mnemonico = 'DESCT' ; "

            rrsTable = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Verifica existencia de dados de configuração 
            If Not rrsTable.EOF Then
                Do Until rrsTable.EOF
                    ' Option Compare Text makes these Select Case string matches case-insensitive.
                    ' If a mnemonic appears twice, the last row read wins.
                    Select Case rrsTable.Fields("Mnemonico").Value
                        Case "CA"
                            timerInterval = rrsTable.Fields("Valor").Value
                        Case "INJT"
                            timerInjection = rrsTable.Fields("Valor").Value
                        Case "DESCT"
                            timerUnfreeze = rrsTable.Fields("Valor").Value
                    End Select
                    rrsTable.MoveNext()
                Loop
            Else
                'validar existencia do offset adequado
                rrsTable.Close()
                ' An empty result returns False, and the caller's parameters keep whatever values
                ' they had.
                funbln_GetStatusTimer = False
                Exit Function
            End If
            rrsTable.Close()

            Return True
        Catch objException As Exception
            ' rrsTable is still Nothing if OpenRecordset itself threw, so it is closed only when
            ' it was opened.
            If rrsTable IsNot Nothing Then rrsTable.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Tests bit 1 of the status word: 2 or 3 show the OK text and colour, while 0, 1 or 4 show the
    ''' error text and colour.
    ''' </summary>
    Private Function AtualizaStatus(ByVal pintVlrSTR As Integer)

        If (pintVlrSTR And 2) = 2 Then
            ' The text comes from GetStrings using a base index plus gintLanguage, the same
            ' pattern the other messages here use.
            txtStatus.Text = GetStrings(639 + gintLanguage)
            txtStatus.BackColor = DefColorOK
        Else
            txtStatus.Text = GetStrings(640 + gintLanguage)
            txtStatus.BackColor = DefColorError
        End If

    End Function

    ''' <summary>
    ''' Shows the track bar value as a percentage and re-centres the label under the bar each time
    ''' the bar scrolls.
    ''' </summary>
    Private Sub trbRetVal_Scroll(sender As Object, e As EventArgs) Handles trbRetVal.Scroll
        lblRetVal.Text = trbRetVal.Value.ToString + " %"
        ' Centres the label on the bar's midpoint. A bar at X 100 with width 200 and a label 40
        ' wide gives x = 100 + 100 - 20 = 180.
        Dim x As Integer = CInt(trbRetVal.Location.X + (trbRetVal.Size.Width / 2) - (lblRetVal.Size.Width / 2))
        ' The label is placed a fixed 48 pixels below the bar's top edge.
        Dim y As Integer = CInt(trbRetVal.Location.Y + 48)
        lblRetVal.Location = New Point(x, y)
    End Sub
End Class
