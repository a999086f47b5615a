' Provides editing tools for two grids of paired integer values, dgViewLinXS and dgViewLinRS,
' where column 1 and column 2 of a row form a pair and column 0 is never written. The sort
' handlers ask for a final point and copy grid rows 0 through that point into a freshly rebuilt
' scratch table in Mod_General.gdbTrab. They read those rows back through an ORDER BY query and
' overwrite the same rows in sorted order. The move, insert and delete handlers first snapshot
' every grid row into the shared fdgvAuxLin array and then rewrite rows from that copy, so the
' snapshot must be complete before any cell changes. The RS insert, delete and value-entry
' handlers ask the user to confirm before touching the grid.
Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    'Variável que dá suporte para a ordenação dos dados dos grids

#Region "Operações com o DataGridView"
    'Ordenação dos Valores em ordem crescente
    Private Sub MnuOrdenarCrescenteLIN_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarCrescenteLIN_XS.Click, cmdOrdenarCrescenteLIN_XS.Click

        Dim intNroPontoFinal As Integer = 50
        Try
            ' Assigning the InputBox string to an Integer converts it implicitly. Text that is not
            ' a number, or the empty string returned on Cancel, throws and is caught below, which
            ' ends the handler without touching the grid.
            intNroPontoFinal = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            ' The typed final point is one-based, and subtracting 1 turns it into the last
            ' zero-based row index to sort. For example, accepting the default 15 gives 14, so
            ' rows 0 to 14 are sorted and rows 15 onward keep their place.
            intNroPontoFinal = intNroPontoFinal - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' Only the upper bound is checked. A point above the row count is rejected, while 0 or a
        ' negative point gives an end index below 0, so the copy loop runs zero times, the query
        ' returns nothing and the grid stays as it was.
        If intNroPontoFinal > Me.dgViewLinXS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True

        ' The scratch table is dropped and rebuilt on every run so rows from an earlier sort
        ' cannot mix with this one. All four XS sort handlers use the same table name, XS_Temp.
        ModSub_DeletaTabela(Mod_General.gdbTrab, "XS_Temp")

        Dim tdf As New DAO.TableDef
        Dim fld As DAO.Field

        tdf.Name = "XS_Temp"

        fld = New DAO.Field
        fld.Name = "LINI_XS"
        ' dbInteger is a 2-byte signed field, so each grid value must fit in -32768 to 32767 to be
        ' stored.
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        fld = New DAO.Field
        fld.Name = "LINOUT_XS"
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        ' Appending the TableDef creates the table in the database, and this must happen before
        ' OpenRecordset can find XS_Temp.
        Mod_General.gdbTrab.TableDefs.Append(tdf)
        Dim gdb As DAO.Recordset = Nothing
        ' The Finally block clears the wait cursor and closes any recordset still open, even when
        ' a copy or query step throws.
        Try
        gdb = Mod_General.gdbTrab.OpenRecordset("XS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Each grid row up to the final point becomes one record holding that row's pair, so the
        ' sort below moves the two values together.
        For i As Integer = 0 To intNroPontoFinal
            gdb.AddNew()
            gdb.Fields("LINI_XS").Value = Me.dgViewLinXS.Rows(i).Cells(1).Value
            gdb.Fields("LINOUT_XS").Value = Me.dgViewLinXS.Rows(i).Cells(2).Value
            gdb.Update()
        Next
        gdb.Close()
        ' Clearing the reference after Close keeps the Finally block from closing the same
        ' recordset a second time.
        gdb = Nothing

        Dim intAux As Integer = 0
        Dim Str_SQL As String

        ' The query sorts by LINI_XS alone, so the relative order of rows with equal keys is left
        ' to the database engine.
        Str_SQL = "SELECT * FROM XS_Temp ORDER BY LINI_XS ASC ;"
        gdb = Mod_General.gdbTrab.OpenRecordset(Str_SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If gdb.EOF = False Then
            intAux = 0

            ' Records come back in sorted order and are written to rows 0, 1, 2 and onward. Their
            ' count equals the rows copied, so only rows 0 to the final point change. For example,
            ' column 1 values 30, 10, 20 in rows 0 to 2 with final point 3 come back as 10, 20,
            ' 30, each with its own column 2 value.
            Do Until gdb.EOF = True
                Me.dgViewLinXS.Rows(intAux).Cells(1).Value = gdb.Fields("LINI_XS").Value
                Me.dgViewLinXS.Rows(intAux).Cells(2).Value = gdb.Fields("LINOUT_XS").Value
                gdb.MoveNext()
                intAux = intAux + 1
            Loop
        End If
        gdb.Close()
        gdb = Nothing

        Finally
            If gdb IsNot Nothing Then gdb.Close()
            Application.UseWaitCursor = False
        End Try
    End Sub

    'Ordenação dos Valores em ordem crescente
    Private Sub ordenacaoPorInsercao(ByRef arr As Array)
        ' Sorts the array in place by insertion: each element from index 1 is held in temp while
        ' larger elements to its left move one slot right, then it drops into the gap. Tracing 3,
        ' 1, 2: i = 1 shifts 3 right and places 1, giving 1, 3, 2; i = 2 shifts 3 right, stops at
        ' 1 and places 2, giving 1, 2, 3. Arrays of zero or one element are left as they are, and
        ' elements are compared as Integer, so each must convert to one.
        Dim temp As Integer = 0
        Dim j As Integer = 0
        For i As Integer = 1 To arr.Length() - 1
            temp = arr.GetValue(i)
            j = i - 1
            Do While (j >= 0 AndAlso CInt(arr.GetValue(j)) > temp)
                arr.SetValue(arr.GetValue(j), j + 1)
                j = j - 1
            Loop
            arr.SetValue(temp, j + 1)
        Next
    End Sub

    ''' <summary>
    ''' Follows the same steps as the ascending LINI_XS sort, but the query orders by the second
    ''' column, LINOUT_XS. Rows 0 to the final point are rearranged by their output value while each
    ''' pair stays intact.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarCrescenteLINO_XS.Click, cmdOrdenarCrescenteLINO_XS.Click
        Dim intNroPontoFinal As Integer = 50
        Try
            intNroPontoFinal = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            intNroPontoFinal = intNroPontoFinal - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If intNroPontoFinal > Me.dgViewLinXS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True

        ModSub_DeletaTabela(Mod_General.gdbTrab, "XS_Temp")

        Dim tdf As New DAO.TableDef
        Dim fld As DAO.Field

        tdf.Name = "XS_Temp"

        fld = New DAO.Field
        fld.Name = "LINI_XS"
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        fld = New DAO.Field
        fld.Name = "LINOUT_XS"
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        Mod_General.gdbTrab.TableDefs.Append(tdf)
        Dim gdb As DAO.Recordset
        gdb = Mod_General.gdbTrab.OpenRecordset("XS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        For i As Integer = 0 To intNroPontoFinal
            gdb.AddNew()
            gdb.Fields("LINI_XS").Value = Me.dgViewLinXS.Rows(i).Cells(1).Value
            gdb.Fields("LINOUT_XS").Value = Me.dgViewLinXS.Rows(i).Cells(2).Value
            gdb.Update()
        Next
        gdb.Close()

        Dim intAux As Integer = 0
        Dim Str_SQL As String

        ' For example, pairs (5, 40), (7, 10), (9, 25) are written back as (7, 10), (9, 25), (5,
        ' 40).
        Str_SQL = "SELECT * FROM XS_Temp ORDER BY LINOUT_XS ASC ;"
        gdb = Mod_General.gdbTrab.OpenRecordset(Str_SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If gdb.EOF = False Then
            intAux = 0

            Do Until gdb.EOF = True
                Me.dgViewLinXS.Rows(intAux).Cells(1).Value = gdb.Fields("LINI_XS").Value
                Me.dgViewLinXS.Rows(intAux).Cells(2).Value = gdb.Fields("LINOUT_XS").Value
                gdb.MoveNext()
                intAux = intAux + 1
            Loop
        End If
        gdb.Close()


        Application.UseWaitCursor = False
    End Sub

    'Ordenação dos Valores em ordem decrescente
    Private Sub MnuOrdenarDecrescenteLIN_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarDecrescenteLIN_XS.Click, cmdOrdenarDecrescenteLIN_XS.Click
        ' Sorts rows 0 to the chosen final point by LINI_XS in descending order, using the same
        ' prompt, bound check and scratch-table round trip as the ascending handlers.
        Dim intNroPontoFinal As Integer = 50
        Try
            intNroPontoFinal = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            intNroPontoFinal = intNroPontoFinal - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If intNroPontoFinal > Me.dgViewLinXS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True

        ModSub_DeletaTabela(Mod_General.gdbTrab, "XS_Temp")

        Dim tdf As New DAO.TableDef
        Dim fld As DAO.Field

        tdf.Name = "XS_Temp"

        fld = New DAO.Field
        fld.Name = "LINI_XS"
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        fld = New DAO.Field
        fld.Name = "LINOUT_XS"
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        Mod_General.gdbTrab.TableDefs.Append(tdf)
        Dim gdb As DAO.Recordset
        gdb = Mod_General.gdbTrab.OpenRecordset("XS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        For i As Integer = 0 To intNroPontoFinal
            gdb.AddNew()
            gdb.Fields("LINI_XS").Value = Me.dgViewLinXS.Rows(i).Cells(1).Value
            gdb.Fields("LINOUT_XS").Value = Me.dgViewLinXS.Rows(i).Cells(2).Value
            gdb.Update()
        Next
        gdb.Close()

        Dim intAux As Integer = 0
        Dim Str_SQL As String

        ' DESC puts the largest LINI_XS first, so 10, 30, 20 in the copied rows are written back
        ' as 30, 20, 10.
        Str_SQL = "SELECT * FROM XS_Temp ORDER BY LINI_XS DESC ;"
        gdb = Mod_General.gdbTrab.OpenRecordset(Str_SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If gdb.EOF = False Then
            intAux = 0

            Do Until gdb.EOF = True
                Me.dgViewLinXS.Rows(intAux).Cells(1).Value = gdb.Fields("LINI_XS").Value
                Me.dgViewLinXS.Rows(intAux).Cells(2).Value = gdb.Fields("LINOUT_XS").Value
                gdb.MoveNext()
                intAux = intAux + 1
            Loop
        End If
        gdb.Close()


        Application.UseWaitCursor = False
    End Sub

    'Ordenação dos Valores em ordem decrescente
    Private Sub MnuOrdenarDecrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarDecrescenteLINO_XS.Click, cmdOrdenarDecrescenteLINO_XS.Click
        ' Sorts in descending order keyed on LINOUT_XS, the second column, with the same prompt,
        ' bound check and scratch-table round trip as the other XS sorts.
        Dim intNroPontoFinal As Integer = 50
        Try
            intNroPontoFinal = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            intNroPontoFinal = intNroPontoFinal - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If intNroPontoFinal > Me.dgViewLinXS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True

        ModSub_DeletaTabela(Mod_General.gdbTrab, "XS_Temp")

        Dim tdf As New DAO.TableDef
        Dim fld As DAO.Field

        tdf.Name = "XS_Temp"

        fld = New DAO.Field
        fld.Name = "LINI_XS"
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        fld = New DAO.Field
        fld.Name = "LINOUT_XS"
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        Mod_General.gdbTrab.TableDefs.Append(tdf)
        Dim gdb As DAO.Recordset
        gdb = Mod_General.gdbTrab.OpenRecordset("XS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        For i As Integer = 0 To intNroPontoFinal
            gdb.AddNew()
            gdb.Fields("LINI_XS").Value = Me.dgViewLinXS.Rows(i).Cells(1).Value
            gdb.Fields("LINOUT_XS").Value = Me.dgViewLinXS.Rows(i).Cells(2).Value
            gdb.Update()
        Next
        gdb.Close()

        Dim intAux As Integer = 0
        Dim Str_SQL As String

        Str_SQL = "SELECT * FROM XS_Temp ORDER BY LINOUT_XS DESC ;"
        gdb = Mod_General.gdbTrab.OpenRecordset(Str_SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If gdb.EOF = False Then
            intAux = 0

            Do Until gdb.EOF = True
                Me.dgViewLinXS.Rows(intAux).Cells(1).Value = gdb.Fields("LINI_XS").Value
                Me.dgViewLinXS.Rows(intAux).Cells(2).Value = gdb.Fields("LINOUT_XS").Value
                gdb.MoveNext()
                intAux = intAux + 1
            Loop
        End If
        gdb.Close()


        Application.UseWaitCursor = False
    End Sub


#End Region
    ''' <summary>
    ''' Swaps the current row's pair with the pair in the row above, then moves the current cell up
    ''' with it, so repeated clicks keep carrying the same pair toward row 0.
    ''' </summary>
    Private Sub cmdXS_MoveUPLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXS_MoveUPLine.Click

        Dim intCurRow As Integer
        Dim intCurColumn As Integer
        ' CurrentCellAddress.Y is the current row index, or -1 when the grid has no current cell,
        ' and the check below stops on either row 0 or -1.
        intCurRow = Me.dgViewLinXS.CurrentCellAddress.Y
        intCurColumn = Me.dgViewLinXS.CurrentCellAddress.X

        If intCurRow >= 0 Then
            Me.dgViewLinXS.Rows(intCurRow).Selected = True
        End If


        'Para a primeira posição, não é possível subir mais que isso.
        If intCurRow = 0 Or intCurRow = -1 Then
            Exit Sub
        End If


        'Aqui iniciam as operações de subir uma linha para o grid.
        Application.UseWaitCursor = True
        Dim objAuxDGV As New System.Windows.Forms.DataGridView

        ' The whole grid is copied into the shared fdgvAuxLin array first, so the swap reads the
        ' original values of both rows even after the first of them has been overwritten.
        ' fdgvAuxLin must have at least Rows.Count entries.
        For i As Integer = 0 To Me.dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(i).sintLinIn = Me.dgViewLinXS.Rows(i).Cells(1).Value
            fdgvAuxLin(i).sintLinOut = Me.dgViewLinXS.Rows(i).Cells(2).Value
        Next i


        'Agora que já foi carregado o vetor com os dados do grid, as atribuições dos valores serão feitas e o DGV 
        'alterado de forma que a linha superior fique na posição da linha inferior.
        Me.dgViewLinXS.Rows(intCurRow - 1).Cells(1).Value = fdgvAuxLin(intCurRow).sintLinIn
        Me.dgViewLinXS.Rows(intCurRow - 1).Cells(2).Value = fdgvAuxLin(intCurRow).sintLinOut
        Me.dgViewLinXS.Rows(intCurRow).Cells(1).Value = fdgvAuxLin(intCurRow - 1).sintLinIn
        Me.dgViewLinXS.Rows(intCurRow).Cells(2).Value = fdgvAuxLin(intCurRow - 1).sintLinOut

        ' Mudar o foco do grid para demonstrar que há a mudança de dados.
        Me.dgViewLinXS.CurrentCell = Me.dgViewLinXS.Rows(intCurRow - 1).Cells(0)
        Me.dgViewLinXS.Rows(intCurRow - 1).Selected = True

        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Mirrors the move-up handler: swaps the current row's pair with the row below and moves the
    ''' current cell down with it.
    ''' </summary>
    Private Sub cmdXS_MoveDownLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXS_MoveDownLine.Click


        Dim intCurRow As Integer
        Dim intCurColumn As Integer
        intCurRow = Me.dgViewLinXS.CurrentCellAddress.Y
        intCurColumn = Me.dgViewLinXS.CurrentCellAddress.X

        If intCurRow >= 0 Then
            Me.dgViewLinXS.Rows(intCurRow).Selected = True
        End If


        'Para a última posição, não é possível descer mais que isso.
        If intCurRow = 49 Or intCurRow = -1 Then
            ' Row index 49 is treated as the bottom row because the swap below needs a row
            ' intCurRow + 1. The test uses that fixed index, not Rows.Count.
            Exit Sub
        End If


        'Aqui iniciam as operações de descer uma linha para o grid.
        Application.UseWaitCursor = True
        Dim objAuxDGV As New System.Windows.Forms.DataGridView

        ' Snapshots the grid as in the move-up handler. For example, with row 4 current, row 4
        ' takes row 5's old pair, row 5 takes row 4's, and the current cell moves to row 5.
        For i As Integer = 0 To Me.dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(i).sintLinIn = Me.dgViewLinXS.Rows(i).Cells(1).Value
            fdgvAuxLin(i).sintLinOut = Me.dgViewLinXS.Rows(i).Cells(2).Value
        Next i


        'Agora que já foi carregado o vetor com os dados do grid, as atribuições dos valores serão feitas e o DGV 
        'alterado de forma que a linha superior fique na posição da linha inferior.
        Me.dgViewLinXS.Rows(intCurRow + 1).Cells(1).Value = fdgvAuxLin(intCurRow).sintLinIn
        Me.dgViewLinXS.Rows(intCurRow + 1).Cells(2).Value = fdgvAuxLin(intCurRow).sintLinOut
        Me.dgViewLinXS.Rows(intCurRow).Cells(1).Value = fdgvAuxLin(intCurRow + 1).sintLinIn
        Me.dgViewLinXS.Rows(intCurRow).Cells(2).Value = fdgvAuxLin(intCurRow + 1).sintLinOut

        ' Mudar o foco do grid para demonstrar que há a mudança de dados.
        Me.dgViewLinXS.CurrentCell = Me.dgViewLinXS.Rows(intCurRow + 1).Cells(0)
        Me.dgViewLinXS.Rows(intCurRow + 1).Selected = True

        Application.UseWaitCursor = False
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLineDownXS.Click

    End Sub

    Private Sub cmdOrdenarCrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLINO_XS.Click

    End Sub


    Private Sub MnuWBT306_AddLineXS_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWBT306_AddLineXS.Opening

    End Sub

    ''' <summary>
    ''' Opens a blank pair at the current row of dgViewLinRS by shifting every row above it up one
    ''' place, which drops row 0's pair, while rows below stay as they are. For example, rows a, b,
    ''' c, d with row 2 current become b, c, 0, d.
    ''' </summary>
    Private Sub MnuAddLineUpRS_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddLineUpRS.Click
        Dim intCurRow As Integer
        Dim intCurColumn As Integer
        intCurRow = Me.dgViewLinRS.CurrentCellAddress.Y
        intCurColumn = Me.dgViewLinRS.CurrentCellAddress.X

        ' The confirmation text comes from GetStrings at 531 plus gintLanguage, so each language's
        ' text sits at an offset from the same base. Answering No leaves the grid unchanged.
        If MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub


        Dim objAuxDGV As New System.Windows.Forms.DataGridView


        ' All rows are copied into fdgvAuxLin before any is rewritten, and the rewrite below reads
        ' only from that copy.
        For i As Integer = 0 To Me.dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(i).sintLinIn = Me.dgViewLinRS.Rows(i).Cells(1).Value
            fdgvAuxLin(i).sintLinOut = Me.dgViewLinRS.Rows(i).Cells(2).Value
        Next i

        For i2 As Integer = 0 To Me.dgViewLinRS.Rows.Count - 1
            ' With no current cell, intCurRow is -1, every row falls in the last branch and
            ' nothing changes.
            If i2 < intCurRow Then
                'Apenas puxar os valore para cima
                Me.dgViewLinRS.Rows(i2).Cells(1).Value = fdgvAuxLin(i2 + 1).sintLinIn
                Me.dgViewLinRS.Rows(i2).Cells(2).Value = fdgvAuxLin(i2 + 1).sintLinOut
            ElseIf i2 = intCurRow Then
                Me.dgViewLinRS.Rows(i2).Cells(1).Value = 0
                Me.dgViewLinRS.Rows(i2).Cells(2).Value = 0
            ElseIf i2 > intCurRow Then
                'Nao fazer mais nada que os valores ja estao corretos
            End If
        Next i2

    End Sub

    ''' <summary>
    ''' Opens a blank pair at the current row by shifting it and every row below down one place,
    ''' which drops the last row's pair. For example, rows a, b, c, d with row 1 current become a,
    ''' 0, b, c.
    ''' </summary>
    Private Sub MnuAddLineDownRS_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddLineDownRS.Click, cmdAddLineDownRS.Click
        Dim intCurRow As Integer
        Dim intCurColumn As Integer
        intCurRow = Me.dgViewLinRS.CurrentCellAddress.Y
        intCurColumn = Me.dgViewLinRS.CurrentCellAddress.X

        ' Shows the localized confirmation at GetStrings base 532 plus the language offset, and No
        ' leaves the grid unchanged.
        If MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Dim objAuxDGV As New System.Windows.Forms.DataGridView


        For i As Integer = 0 To Me.dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(i).sintLinIn = Me.dgViewLinRS.Rows(i).Cells(1).Value
            fdgvAuxLin(i).sintLinOut = Me.dgViewLinRS.Rows(i).Cells(2).Value
        Next i

        ' Each lower row takes its pair from the snapshot at i2 - 1. Reading the grid directly
        ' instead would pick up the value already written into the row above, zero or shifted, and
        ' repeat it down the grid.
        For i2 As Integer = 0 To Me.dgViewLinRS.Rows.Count - 1
            If i2 < intCurRow Then
                Continue For 'Pular fora, pois não tem que fazer nada
            ElseIf i2 = intCurRow Then
                Me.dgViewLinRS.Rows(i2).Cells(1).Value = 0
                Me.dgViewLinRS.Rows(i2).Cells(2).Value = 0
            ElseIf i2 > intCurRow Then
                Me.dgViewLinRS.Rows(i2).Cells(1).Value = fdgvAuxLin(i2 - 1).sintLinIn
                Me.dgViewLinRS.Rows(i2).Cells(2).Value = fdgvAuxLin(i2 - 1).sintLinOut
            End If
        Next i2
    End Sub

    ''' <summary>
    ''' Removes the current row's pair by pulling the current row and every row below up one place.
    ''' For example, rows a, b, c, d with row 1 current become a, c, d, and the last row is then
    ''' filled from the snapshot as described below.
    ''' </summary>
    Private Sub MnuDelLineRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDelLineRS.Click, cmdDelLineRS.Click
        Dim intCurRow As Integer
        Dim intCurColumn As Integer
        intCurRow = Me.dgViewLinRS.CurrentCellAddress.Y
        intCurColumn = Me.dgViewLinRS.CurrentCellAddress.X

        If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Dim objAuxDGV As New System.Windows.Forms.DataGridView


        For i As Integer = 0 To Me.dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(i).sintLinIn = Me.dgViewLinRS.Rows(i).Cells(1).Value
            fdgvAuxLin(i).sintLinOut = Me.dgViewLinRS.Rows(i).Cells(2).Value
        Next i

        For i2 As Integer = 0 To Me.dgViewLinRS.Rows.Count - 1
            ' The last row reads fdgvAuxLin at index Rows.Count, which the snapshot loop does not
            ' fill. The array therefore needs at least Rows.Count + 1 entries, and the last row
            ' takes whatever that entry already holds. With no current cell, intCurRow is -1 and
            ' every row shifts, so row 0's pair is the one removed.
            If i2 >= intCurRow Then
                Me.dgViewLinRS.Rows(i2).Cells(1).Value = fdgvAuxLin(i2 + 1).sintLinIn
                Me.dgViewLinRS.Rows(i2).Cells(2).Value = fdgvAuxLin(i2 + 1).sintLinOut
            ElseIf i2 < intCurRow Then
            End If
        Next i2
    End Sub

    ''' <summary>
    ''' Writes the number typed in txtCalReg40004RS into column 1 of the current dgViewLinRS row
    ''' after validation and a confirmation.
    ''' </summary>
    Private Sub MnuAddValorRS_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddValorRS.Click, cmdAddValorRS.Click
        Dim intCurRow As Integer
        Dim intCurColumn As Integer
        intCurRow = Me.dgViewLinRS.CurrentCellAddress.Y
        intCurColumn = Me.dgViewLinRS.CurrentCellAddress.X

        ' Both a current row and numeric text are required, and OrElse skips IsNumeric when no row
        ' is current.
        If intCurRow < 0 OrElse Not IsNumeric(txtCalReg40004RS.Text) Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Builds the message from localized fragments 533 to 536 around the typed value, the row
        ' shown one-based (current row 4 appears as 5) and the header of column 1.
        If MsgBox(GetStrings(533 + gintLanguage) & " " & txtCalReg40004RS.Text & " " & GetStrings(534 + gintLanguage) & " " & (intCurRow + 1) & " " & GetStrings(535 + gintLanguage) & " " & Me.dgViewLinRS.Columns(1).HeaderText & ". " & GetStrings(536 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' Only column 1 changes, and column 2 keeps its value. CInt rounds a decimal entry half to
        ' even, so 2.5 is stored as 2, and a value beyond the Integer range throws.
        Me.dgViewLinRS.Rows(intCurRow).Cells(1).Value = CInt(txtCalReg40004RS.Text)

    End Sub

    ''' <summary>
    ''' Sorts dgViewLinRS in ascending order by column 1, using its own scratch table RS_Temp with
    ''' fields LINI_RS and LINOUT_RS. The prompt, bound check and copy, query and write-back steps
    ''' match the XS sorts.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLIN_RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarCrescenteLIN_RS.Click, cmdOrdenarCrescenteLIN_RS.Click
        Dim intNroPontoFinal As Integer = 50
        Try
            intNroPontoFinal = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            intNroPontoFinal = intNroPontoFinal - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If intNroPontoFinal > Me.dgViewLinRS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True

        ' RS_Temp is dropped and rebuilt each run under a name distinct from XS_Temp, so the two
        ' grids do not share scratch rows.
        ModSub_DeletaTabela(Mod_General.gdbTrab, "RS_Temp")

        Dim tdf As New DAO.TableDef
        Dim fld As DAO.Field

        tdf.Name = "RS_Temp"

        fld = New DAO.Field
        fld.Name = "LINI_RS"
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        fld = New DAO.Field
        fld.Name = "LINOUT_RS"
        fld.Type = DAO.DataTypeEnum.dbInteger
        fld.Size = 2
        tdf.Fields.Append(fld)

        Mod_General.gdbTrab.TableDefs.Append(tdf)
        Dim gdb As DAO.Recordset
        gdb = Mod_General.gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Rows 0 to the final point become records. For example, final point 4 copies rows 0 to 3,
        ' and only those four rows are rewritten below.
        For i As Integer = 0 To intNroPontoFinal
            gdb.AddNew()
            gdb.Fields("LINI_RS").Value = Me.dgViewLinRS.Rows(i).Cells(1).Value
            gdb.Fields("LINOUT_RS").Value = Me.dgViewLinRS.Rows(i).Cells(2).Value
            gdb.Update()
        Next
        gdb.Close()

        Dim intAux As Integer = 0
        Dim Str_SQL As String

        Str_SQL = "SELECT * FROM RS_Temp ORDER BY LINI_RS ASC ;"
        gdb = Mod_General.gdbTrab.OpenRecordset(Str_SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If gdb.EOF = False Then
            intAux = 0

            Do Until gdb.EOF = True
                Me.dgViewLinRS.Rows(intAux).Cells(1).Value = gdb.Fields("LINI_RS").Value
                Me.dgViewLinRS.Rows(intAux).Cells(2).Value = gdb.Fields("LINOUT_RS").Value
                gdb.MoveNext()
                intAux = intAux + 1
            Loop
        End If
        gdb.Close()


        Application.UseWaitCursor = False
    End Sub


End Class
