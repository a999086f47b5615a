' Edits two in-memory lookup grids, dgViewLinXS and dgViewLinRS, in which each row pairs a value
' in column 1 with a value in column 2 and is moved as a unit. The sort handlers copy the first N
' rows into a scratch DAO table in gdbTrab, read them back through an ORDER BY query, and
' overwrite the same N rows in sorted order. The move, insert and delete handlers first snapshot
' every row into the shared fdgvAuxLin array, then rewrite grid cells from that snapshot, so the
' snapshot must be complete before any cell is overwritten. Column 0 is never written and serves
' only as the focus target after a move.
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.Drawing.Printing

Imports Garravel.Mod_Registers
Imports Garravel.Mod_General

Imports DAO
Imports MathNet.Numerics
Imports System.Net.Sockets
Imports System.ComponentModel

Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

#Region "Declarações das variaveis"
#End Region

#Region "Variaveis e Declarções Locais"
#End Region

    ''' <summary>
    ''' In-place ascending insertion sort, comparing elements as Integer. Example [3,1,2]: j=1 lifts
    ''' 1, shifts 3 right and drops 1 into slot 0, giving [1,3,2]. j=2 lifts 2, shifts 3 right and
    ''' stops at 1, giving [1,2,3]. Arrays with zero or one element pass through untouched. Because
    ''' the test is a strict greater-than, equal values keep their original order.
    ''' </summary>
    Private Sub ordenacaoPorInsercao(ByRef arr As Array)
        'Lista 2-10 - Função do algoritmo de ordenação por inserção
        Dim chav As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0

        ' At the start of each pass, positions 0 to j-1 are already sorted, and the element at j
        ' is inserted among them.
        For j = 1 To arr.Length - 1
            chav = arr.GetValue(j)
            i = j - 1
            ' AndAlso stops the test once i reaches -1, so GetValue is never called with a
            ' negative index.
            While (i >= 0) AndAlso (CInt(arr.GetValue(i)) > chav)
                arr.SetValue(arr.GetValue(i), i + 1)
                i = i - 1
            End While
            ' After the shifts, i+1 is the gap left behind by the last element moved right, or j
            ' itself when nothing moved.
            arr.SetValue(chav, i + 1)
        Next j
    End Sub

    ''' <summary>
    ''' Sorts the first N XS rows ascending by the column-2 value, where N is asked from the user.
    ''' Each row's column-1 value travels with it, and rows after N keep their place.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLINO_XS_Click(sender As Object, e As EventArgs) Handles MnuOrdenarCrescenteLINO_XS.Click, cmdOrdenarCrescenteLINO_XS.Click
        Dim sintUltLinA As Integer = 50
        Dim sintIfor As Integer
        Dim fstrSQLTemp As String
        Dim frsTemp As DAO.Recordset
        Dim ftdfSource As TableDef
        Dim ffldField As Field
        Try
            ' InputBox returns text that is converted to Integer on assignment, so non-numeric or
            ' empty input (Cancel returns an empty string) raises an exception and is handled in
            ' the Catch. For example, the default answer 15 covers rows 0 to 14.
            sintUltLinA = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            ' Turns the 1-based count typed by the user into the last zero-based row index used by
            ' the copy loop.
            sintUltLinA = sintUltLinA - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' Only the upper bound is checked. An answer of 0 or less gives an index below 0, so the
        ' copy loop runs zero times and the grid is left as it was.
        If sintUltLinA > dgViewLinXS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True
        ' Drops any XS_Temp left from an earlier sort so that appending a TableDef with the same
        ' name below does not clash.
        ModSub_DeletaTabela(gdbTrab, "XS_Temp")
        'Criar a Tabela
        ftdfSource = New TableDef
        ftdfSource.Name = "XS_Temp"
        'Preenchendo a Tebela
        ffldField = New Field
        ffldField.Name = "LINI_XS"
        ' dbInteger is a 16-bit field, so each grid value copied in must fit that range or Update
        ' fails.
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        '
        ffldField = New Field
        ffldField.Name = "LINOUT_XS"
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        'Salvar a tabela
        gdbTrab.TableDefs.Append(ftdfSource)
        ' The TableDef must already be appended to gdbTrab before a recordset can be opened on
        ' XS_Temp.
        frsTemp = gdbTrab.OpenRecordset("XS_Temp", RecordsetTypeEnum.dbOpenDynaset)
        For sintIfor = 0 To sintUltLinA
            frsTemp.AddNew()
            ' Column 1 and column 2 of the same row go into one record, so the pair stays together
            ' through the sort.
            frsTemp.Fields("LINI_XS").Value = dgViewLinXS.Rows(sintIfor).Cells(1).Value
            frsTemp.Fields("LINOUT_XS").Value = dgViewLinXS.Rows(sintIfor).Cells(2).Value
            frsTemp.Update()
        Next
        frsTemp.Close()

        'Realizar o acesso a outra tabela para fazer o arquivamento
        fstrSQLTemp = "SELECT * FROM XS_Temp ORDER BY LINOUT_XS ASC ;"
        ' Rows with equal LINOUT_XS values come back in whatever order the database engine returns
        ' them.
        frsTemp = gdbTrab.OpenRecordset(fstrSQLTemp, RecordsetTypeEnum.dbOpenDynaset)
        If Not frsTemp.EOF Then
            Dim sintCuont As Integer = 0
            Do While Not frsTemp.EOF
                ' Writes back from row 0, one row per record. Since XS_Temp holds exactly the rows
                ' copied, only rows 0 through sintUltLinA are overwritten.
                dgViewLinXS.Rows(sintCuont).Cells(1).Value = frsTemp.Fields("LINI_XS").Value
                dgViewLinXS.Rows(sintCuont).Cells(2).Value = frsTemp.Fields("LINOUT_XS").Value
                frsTemp.MoveNext()
                sintCuont = sintCuont + 1
            Loop
        End If
        frsTemp.Close()
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Same copy, sort and write-back sequence as the ascending handler above, but it orders the
    ''' pairs by the column-1 value (LINI_XS), largest first.
    ''' </summary>
    Private Sub MnuOrdenarDecrescenteLIN_XS_Click(sender As Object, e As EventArgs) Handles MnuOrdenarDecrescenteLIN_XS.Click, cmdOrdenarDecrescenteLIN_XS.Click
        Dim sintUltLinA As Integer = 50
        Dim sintIfor As Integer
        Dim fstrSQLTemp As String
        Dim frsTemp As DAO.Recordset
        Dim ftdfSource As TableDef
        Dim ffldField As Field
        Try
            sintUltLinA = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            sintUltLinA = sintUltLinA - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If sintUltLinA > dgViewLinXS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True
        ModSub_DeletaTabela(gdbTrab, "XS_Temp")
        'Criar a Tabela
        ftdfSource = New TableDef
        ftdfSource.Name = "XS_Temp"
        'Preenchendo a Tebela
        ffldField = New Field
        ffldField.Name = "LINI_XS"
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        '
        ffldField = New Field
        ffldField.Name = "LINOUT_XS"
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        'Salvar a tabela
        gdbTrab.TableDefs.Append(ftdfSource)
        frsTemp = gdbTrab.OpenRecordset("XS_Temp", RecordsetTypeEnum.dbOpenDynaset)
        For sintIfor = 0 To sintUltLinA
            frsTemp.AddNew()
            frsTemp.Fields("LINI_XS").Value = dgViewLinXS.Rows(sintIfor).Cells(1).Value
            frsTemp.Fields("LINOUT_XS").Value = dgViewLinXS.Rows(sintIfor).Cells(2).Value
            frsTemp.Update()
        Next
        frsTemp.Close()

        'Realizar o acesso a outra tabela para fazer o arquivamento
        fstrSQLTemp = "SELECT * FROM XS_Temp ORDER BY LINI_XS DESC ;"
        ' The DESC order on LINI_XS decides the new row order. For example, pairs
        ' (5,a),(9,b),(2,c) come back as (9,b),(5,a),(2,c).
        frsTemp = gdbTrab.OpenRecordset(fstrSQLTemp, RecordsetTypeEnum.dbOpenDynaset)
        If Not frsTemp.EOF Then
            Dim sintCuont As Integer = 0
            Do While Not frsTemp.EOF
                dgViewLinXS.Rows(sintCuont).Cells(1).Value = frsTemp.Fields("LINI_XS").Value
                dgViewLinXS.Rows(sintCuont).Cells(2).Value = frsTemp.Fields("LINOUT_XS").Value
                frsTemp.MoveNext()
                sintCuont = sintCuont + 1
            Loop
        End If
        frsTemp.Close()
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Same sequence again, ordering the pairs by the column-2 value (LINOUT_XS), largest first.
    ''' </summary>
    Private Sub MnuOrdenarDecrescenteLINO_XS_Click(sender As Object, e As EventArgs) Handles MnuOrdenarDecrescenteLINO_XS.Click, cmdOrdenarDecrescenteLINO_XS.Click
        Dim sintUltLinA As Integer = 50
        Dim sintIfor As Integer
        Dim fstrSQLTemp As String
        Dim frsTemp As DAO.Recordset
        Dim ftdfSource As TableDef
        Dim ffldField As Field
        Try
            sintUltLinA = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            sintUltLinA = sintUltLinA - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If sintUltLinA > dgViewLinXS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True
        ModSub_DeletaTabela(gdbTrab, "XS_Temp")
        'Criar a Tabela
        ftdfSource = New TableDef
        ftdfSource.Name = "XS_Temp"
        'Preenchendo a Tebela
        ffldField = New Field
        ffldField.Name = "LINI_XS"
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        '
        ffldField = New Field
        ffldField.Name = "LINOUT_XS"
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        'Salvar a tabela
        gdbTrab.TableDefs.Append(ftdfSource)
        frsTemp = gdbTrab.OpenRecordset("XS_Temp", RecordsetTypeEnum.dbOpenDynaset)
        For sintIfor = 0 To sintUltLinA
            frsTemp.AddNew()
            frsTemp.Fields("LINI_XS").Value = dgViewLinXS.Rows(sintIfor).Cells(1).Value
            frsTemp.Fields("LINOUT_XS").Value = dgViewLinXS.Rows(sintIfor).Cells(2).Value
            frsTemp.Update()
        Next
        frsTemp.Close()

        'Realizar o acesso a outra tabela para fazer o arquivamento
        fstrSQLTemp = "SELECT * FROM XS_Temp ORDER BY LINOUT_XS DESC ;"
        ' The DESC order on LINOUT_XS decides the new row order before the write-back loop below.
        frsTemp = gdbTrab.OpenRecordset(fstrSQLTemp, RecordsetTypeEnum.dbOpenDynaset)
        If Not frsTemp.EOF Then
            Dim sintCuont As Integer = 0
            Do While Not frsTemp.EOF
                dgViewLinXS.Rows(sintCuont).Cells(1).Value = frsTemp.Fields("LINI_XS").Value
                dgViewLinXS.Rows(sintCuont).Cells(2).Value = frsTemp.Fields("LINOUT_XS").Value
                frsTemp.MoveNext()
                sintCuont = sintCuont + 1
            Loop
        End If
        frsTemp.Close()
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Swaps the current XS row's pair with the row above it, then moves focus up so that repeated
    ''' clicks keep carrying the same pair upward.
    ''' </summary>
    Private Sub cmdXS_MoveUPLine_Click(sender As Object, e As EventArgs) Handles cmdXS_MoveUPLine.Click
        Dim sintLinPos As Integer
        Dim sintCollPos As Integer
        Dim forms As DataGridView
        Dim intIfor As Integer
        ' CurrentCellAddress gives -1 for both coordinates when the grid has no current cell,
        ' which the test below treats as nothing to do.
        sintLinPos = dgViewLinXS.CurrentCellAddress.Y
        sintCollPos = dgViewLinXS.CurrentCellAddress.X
        'Altera a seleção da linha correspondente a celula selecionada.
        If sintLinPos <> -1 Then dgViewLinXS.Rows(sintLinPos).Selected = True
        ' Row 0 has no row above it, and -1 means no selection, so both cases leave the grid
        ' unchanged.
        If sintLinPos = 0 Or sintLinPos = -1 Then
        Else
            'Começando deslocamento
            Application.UseWaitCursor = True
            forms = New DataGridView
            'Salvando dados das GRIDs
            Dim sintcont As Integer
            ' The snapshot is needed because the swap writes row p-1 first and then reads the old
            ' value of p-1 back from fdgvAuxLin. The array must have a slot for every grid row.
            For sintcont = 0 To dgViewLinXS.Rows.Count - 1
                fdgvAuxLin(sintcont).sintLinIn = dgViewLinXS.Rows(sintcont).Cells(1).Value
                fdgvAuxLin(sintcont).sintLinOut = dgViewLinXS.Rows(sintcont).Cells(2).Value
            Next
            'Fazendo a troca
            'Movendo para Cima
            dgViewLinXS.Rows(sintLinPos - 1).Cells(1).Value = fdgvAuxLin(sintLinPos).sintLinIn
            dgViewLinXS.Rows(sintLinPos - 1).Cells(2).Value = fdgvAuxLin(sintLinPos).sintLinOut
            dgViewLinXS.Rows(sintLinPos).Cells(1).Value = fdgvAuxLin(sintLinPos - 1).sintLinIn
            dgViewLinXS.Rows(sintLinPos).Cells(2).Value = fdgvAuxLin(sintLinPos - 1).sintLinOut
            'Desloca-se
            dgViewLinXS.CurrentCell = dgViewLinXS.Rows(sintLinPos - 1).Cells(0)
            dgViewLinXS.Rows(sintLinPos - 1).Selected = True
            Application.UseWaitCursor = False
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler: swaps the current XS row's pair with the row below and moves
    ''' focus down with it.
    ''' </summary>
    Private Sub cmdXS_MoveDownLine_Click(sender As Object, e As EventArgs) Handles cmdXS_MoveDownLine.Click
        Dim sintLinPos As Integer
        Dim sintCollPos As Integer
        Dim forms As DataGridView
        Dim intIfor As Integer
        sintLinPos = dgViewLinXS.CurrentCellAddress.Y
        sintCollPos = dgViewLinXS.CurrentCellAddress.X
        'Altera a seleção da linha correspondente a celula selecionada.
        If sintLinPos <> -1 Then dgViewLinXS.Rows(sintLinPos).Selected = True
        ' The bottom limit is the fixed index 49, not Rows.Count - 1, so this check assumes a grid
        ' of 50 rows.
        If sintLinPos = 49 Or sintLinPos = -1 Then

        Else
            'Começando deslocamento
            Application.UseWaitCursor = True
            forms = New DataGridView
            'Salvando dados das GRIDs
            Dim sintcont As Integer
            For sintcont = 0 To dgViewLinXS.Rows.Count - 1
                fdgvAuxLin(sintcont).sintLinIn = dgViewLinXS.Rows(sintcont).Cells(1).Value
                fdgvAuxLin(sintcont).sintLinOut = dgViewLinXS.Rows(sintcont).Cells(2).Value
            Next

            ' Row p+1 receives the snapshot of p, and row p receives the snapshot of p+1. Reading
            ' from the snapshot keeps the overwritten values available.
            dgViewLinXS.Rows(sintLinPos + 1).Cells(1).Value = fdgvAuxLin(sintLinPos).sintLinIn
            dgViewLinXS.Rows(sintLinPos + 1).Cells(2).Value = fdgvAuxLin(sintLinPos).sintLinOut
            dgViewLinXS.Rows(sintLinPos).Cells(1).Value = fdgvAuxLin(sintLinPos + 1).sintLinIn
            dgViewLinXS.Rows(sintLinPos).Cells(2).Value = fdgvAuxLin(sintLinPos + 1).sintLinOut
            'Desloca-se
            dgViewLinXS.CurrentCell = dgViewLinXS.Rows(sintLinPos + 1).Cells(0)
            dgViewLinXS.Rows(sintLinPos + 1).Selected = True
            Application.UseWaitCursor = False
        End If

    End Sub

    ''' <summary>
    ''' Handles cmdAddLineDownXS.Click with an empty body, so clicking that button changes nothing
    ''' in the XS grid.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles cmdAddLineDownXS.Click

    End Sub

    ''' <summary>
    ''' Runs on the same button click as MnuOrdenarCrescenteLINO_XS_Click but has an empty body, so
    ''' the ascending XS sort comes only from that other handler.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLINO_XS_Click(sender As Object, e As EventArgs) Handles cmdOrdenarCrescenteLINO_XS.Click

    End Sub

    ''' <summary>
    ''' The Opening event leaves e.Cancel untouched, so the context menu opens normally.
    ''' </summary>
    Private Sub MnuWBT306_AddLineXS_Opening(sender As Object, e As CancelEventArgs) Handles MnuWBT306_AddLineXS.Opening

    End Sub

    ''' <summary>
    ''' Rotina executada no click do Menu WBT-306 Add Line UP.
    ''' </summary>
    ''' <param name="sender">Componente que recebeu o click.</param>
    ''' <param name="e">Argumentos do evento.</param>
    Private Sub MnuAddLineUpRS_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuAddLineUpRS.Click
        ' Inserts a zeroed pair at the current RS row by pushing the rows above it up by one. Row
        ' 0's pair is discarded and rows below stay where they are. For example, [A,B,C,D] with
        ' current row 2 becomes [B,C,0,D].
        Dim sintLinPos As Integer
        Dim sintCollPos As Integer
        Dim forms As DataGridView
        Dim intIfor As Integer
        ' With no current cell, Y is -1, so no row matches either branch below and the grid is
        ' left unchanged after the snapshot.
        sintLinPos = dgViewLinRS.CurrentCellAddress.Y
        sintCollPos = dgViewLinRS.CurrentCellAddress.X
        ' The confirmation text comes from GetStrings at 531 plus gintLanguage. Answering No exits
        ' before anything is touched.
        If MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.Question Or
                  MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        forms = New DataGridView
        'Salvando dados das GRIDs
        Dim sintcont As Integer
        ' Copies every row's pair before any rewrite, because the loop below reads neighbouring
        ' rows that it may already have changed.
        For sintcont = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(sintcont).sintLinIn = dgViewLinRS.Rows(sintcont).Cells(1).Value
            fdgvAuxLin(sintcont).sintLinOut = dgViewLinRS.Rows(sintcont).Cells(2).Value
        Next
        For sintcont = 0 To dgViewLinRS.Rows.Count - 1
            If sintcont < sintLinPos Then
                'Movendo para Cima
                dgViewLinRS.Rows(sintcont).Cells(1).Value = fdgvAuxLin(sintcont + 1).sintLinIn
                dgViewLinRS.Rows(sintcont).Cells(2).Value = fdgvAuxLin(sintcont + 1).sintLinOut
            Else
                ' The current row itself becomes 0/0. Rows below it match neither condition and
                ' keep their values.
                If sintcont = sintLinPos Then
                    dgViewLinRS.Rows(sintcont).Cells(1).Value = 0
                    dgViewLinRS.Rows(sintcont).Cells(2).Value = 0
                Else
                    'Finished
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Rotina executada no click do Menu WBT-306 Add Line DOWN.
    ''' </summary>
    ''' <param name="sender">Componente que recebeu o click.</param>
    ''' <param name="e">Argumentos do evento.</param>
    Private Sub MnuAddLineDownRS_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLineDownRS.Click, MnuAddLineDownRS.Click
        ' Inserts a zeroed pair at the current RS row by pushing it and every row below down by
        ' one, so the last row's pair falls off. For example, [A,B,C,D] with current row 1 becomes
        ' [A,0,B,C].
        Dim sintLinPos As Integer
        Dim sintCollPos As Integer
        Dim forms As DataGridView
        Dim intIfor As Integer
        sintLinPos = dgViewLinRS.CurrentCellAddress.Y
        sintCollPos = dgViewLinRS.CurrentCellAddress.X
        ' The confirmation text comes from GetStrings at 532 plus gintLanguage. Answering No
        ' leaves the grid unchanged.
        If MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question Or
                  MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        forms = New DataGridView
        'Salvando dados das GRIDs
        Dim sintcont As Integer
        ' The snapshot is essential here: the ascending loop overwrites row k-1 before row k reads
        ' it, so row k must read the old value from fdgvAuxLin.
        For sintcont = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(sintcont).sintLinIn = dgViewLinRS.Rows(sintcont).Cells(1).Value
            fdgvAuxLin(sintcont).sintLinOut = dgViewLinRS.Rows(sintcont).Cells(2).Value
        Next
        For sintcont = 0 To dgViewLinRS.Rows.Count - 1
            If sintcont >= sintLinPos Then
                If sintcont = sintLinPos Then
                    dgViewLinRS.Rows(sintcont).Cells(1).Value = 0
                    dgViewLinRS.Rows(sintcont).Cells(2).Value = 0
                Else
                    If sintcont > sintLinPos Then
                        ' Row k takes the snapshot of row k-1, which is the one-row shift
                        ' downward.
                        dgViewLinRS.Rows(sintcont).Cells(1).Value = fdgvAuxLin(sintcont - 1).sintLinIn
                        dgViewLinRS.Rows(sintcont).Cells(2).Value = fdgvAuxLin(sintcont - 1).sintLinOut
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rotina capturada no clic do Menu WBT-306 Delete Line.
    ''' </summary>
    ''' <param name="sender">O componente que causou o evento.</param>
    ''' <param name="e">O argumento do evento.</param>
    Private Sub MnuDelLineRS_Click(sender As Object, e As EventArgs) Handles cmdDelLineRS.Click, MnuDelLineRS.Click
        ' Removes the current RS row's pair by pulling every row from the current one downward up
        ' by one. For example, [A,B,C,D] with current row 1 turns rows 1 and 2 into C and D.
        Dim sintLinPos As Integer
        Dim sintCollPos As Integer
        Dim forms As DataGridView
        Dim intIfor As Integer
        sintLinPos = dgViewLinRS.CurrentCellAddress.Y
        sintCollPos = dgViewLinRS.CurrentCellAddress.X
        ' The confirmation text is fixed in Portuguese instead of coming from GetStrings.
        ' Answering No leaves the grid unchanged.
        If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question Or
                  MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        forms = New DataGridView
        'Salvando dados das GRIDs
        Dim sintcont As Integer
        For sintcont = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(sintcont).sintLinIn = dgViewLinRS.Rows(sintcont).Cells(1).Value
            fdgvAuxLin(sintcont).sintLinOut = dgViewLinRS.Rows(sintcont).Cells(2).Value
        Next
        For sintcont = 0 To dgViewLinRS.Rows.Count - 1
            If sintcont >= sintLinPos Then
                ' Row k takes the snapshot of row k+1. On the last row this reads fdgvAuxLin at
                ' index Rows.Count, a slot the snapshot loop above does not write.
                dgViewLinRS.Rows(sintcont).Cells(1).Value = fdgvAuxLin(sintcont + 1).sintLinIn
                dgViewLinRS.Rows(sintcont).Cells(2).Value = fdgvAuxLin(sintcont + 1).sintLinOut
            Else
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rotina executada no click do Menu WBT-306 Add WBT306_VALOR.
    ''' </summary>
    ''' <param name="sender">O componente que causou o evento.</param>
    ''' <param name="e">O argumento do evento.</param>
    Private Sub MnuAddValorRS_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddValorRS.Click, MnuAddValorRS.Click
        ' Writes the number typed in txtCalReg40004RS into column 1 of the current RS row after
        ' the user confirms. Column 2 and all other rows are left alone.
        Dim sintLinPos As Integer
        Dim sintCollPos As Integer
        Dim forms As DataGridView
        Dim intIfor As Integer
        sintLinPos = dgViewLinRS.CurrentCellAddress.Y
        sintCollPos = dgViewLinRS.CurrentCellAddress.X
        ' OrElse skips IsNumeric when there is no current row. IsNumeric also accepts decimals,
        ' and CInt later rounds them, so 12.7 is stored as 13.
        If sintLinPos = -1 OrElse Not IsNumeric(txtCalReg40004RS.Text) Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The prompt is built from GetStrings 533 to 536 plus gintLanguage, the typed value, the
        ' 1-based row number and column 1's header. For example, row index 4 is shown as row 5.
        If MsgBox(GetStrings(533 + gintLanguage) & " " &
                  txtCalReg40004RS.Text & " " &
                  GetStrings(534 + gintLanguage) & " " &
                  sintLinPos + 1 & " " & GetStrings(535 + gintLanguage) & " " &
                  dgViewLinRS.Columns(1).HeaderText & ". " &
                  GetStrings(536 + gintLanguage), MsgBoxStyle.Question Or
                  MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Only column 1 of the current row is written.
        dgViewLinRS.Rows(sintLinPos).Cells(1).Value = CInt(txtCalReg40004RS.Text)
    End Sub

    ''' <summary>
    ''' Sorts the first N RS rows ascending by the column-1 value (LINI_RS). It follows the XS sort
    ''' pattern, using the RS_Temp scratch table and the RS grid.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLIN_RS_Click(sender As Object, e As EventArgs) Handles cmdOrdenarCrescenteLIN_RS.Click, MnuOrdenarCrescenteLIN_RS.Click
        Dim sintUltLinA As Integer = 50
        Dim sintIfor As Integer
        Dim fstrSQLTemp As String
        Dim frsTemp As DAO.Recordset
        Dim ftdfSource As TableDef
        Dim ffldField As Field
        Try
            ' As in the XS sorts, non-numeric or cancelled input fails the Integer conversion and
            ' is handled in the Catch. The count is then turned into a last zero-based index.
            sintUltLinA = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            sintUltLinA = sintUltLinA - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If sintUltLinA > dgViewLinRS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True
        ' Drops any earlier RS_Temp so the TableDef with the same name can be appended again.
        ModSub_DeletaTabela(gdbTrab, "RS_Temp")
        'Criar a Tabela
        ftdfSource = New TableDef
        ftdfSource.Name = "RS_Temp"
        'Preenchendo a Tebela
        ffldField = New Field
        ffldField.Name = "LINI_RS"
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        '
        ffldField = New Field
        ffldField.Name = "LINOUT_RS"
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        'Salvar a tabela
        gdbTrab.TableDefs.Append(ftdfSource)
        frsTemp = gdbTrab.OpenRecordset("RS_Temp", RecordsetTypeEnum.dbOpenDynaset)
        For sintIfor = 0 To sintUltLinA
            frsTemp.AddNew()
            frsTemp.Fields("LINI_RS").Value = dgViewLinRS.Rows(sintIfor).Cells(1).Value
            frsTemp.Fields("LINOUT_RS").Value = dgViewLinRS.Rows(sintIfor).Cells(2).Value
            frsTemp.Update()
        Next
        frsTemp.Close()

        'Realizar o acesso a outra tabela para fazer o arquivamento
        fstrSQLTemp = "SELECT * FROM RS_Temp ORDER BY LINI_RS ASC ;"
        ' Reading back through the ordered query gives the pairs in ascending LINI_RS order, and
        ' the loop below lays them over rows 0 onward.
        frsTemp = gdbTrab.OpenRecordset(fstrSQLTemp, RecordsetTypeEnum.dbOpenDynaset)
        If Not frsTemp.EOF Then
            Dim sintCuont As Integer = 0
            Do While Not frsTemp.EOF
                ' Only as many rows are rewritten as were copied in, so RS rows past the chosen
                ' end point keep their values.
                dgViewLinRS.Rows(sintCuont).Cells(1).Value = frsTemp.Fields("LINI_RS").Value
                dgViewLinRS.Rows(sintCuont).Cells(2).Value = frsTemp.Fields("LINOUT_RS").Value
                frsTemp.MoveNext()
                sintCuont = sintCuont + 1
            Loop
        End If
        frsTemp.Close()
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Same RS_Temp copy, sort and write-back sequence, ordering the first N RS pairs by LINI_RS,
    ''' largest first.
    ''' </summary>
    Private Sub MnuOrdenarDecrescenteLIN_RS_Click(sender As Object, e As EventArgs) Handles cmdOrdenarDecrescenteLIN_RS.Click, MnuOrdenarDecrescenteLIN_RS.Click
        Dim sintUltLinA As Integer = 50
        Dim sintIfor As Integer
        Dim fstrSQLTemp As String
        Dim frsTemp As DAO.Recordset
        Dim ftdfSource As TableDef
        Dim ffldField As Field
        Try
            sintUltLinA = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            sintUltLinA = sintUltLinA - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If sintUltLinA > dgViewLinRS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Application.UseWaitCursor = True
        ' Clears the previous RS_Temp before rebuilding it with two 16-bit integer fields.
        ModSub_DeletaTabela(gdbTrab, "RS_Temp")
        'Criar a Tabela
        ftdfSource = New TableDef
        ftdfSource.Name = "RS_Temp"
        'Preenchendo a Tebela
        ffldField = New Field
        ffldField.Name = "LINI_RS"
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        '
        ffldField = New Field
        ffldField.Name = "LINOUT_RS"
        ffldField.Type = DAO.DataTypeEnum.dbInteger
        ffldField.Size = 2
        ftdfSource.Fields.Append(ffldField)
        'Salvar a tabela
        gdbTrab.TableDefs.Append(ftdfSource)
        frsTemp = gdbTrab.OpenRecordset("RS_Temp", RecordsetTypeEnum.dbOpenDynaset)
        For sintIfor = 0 To sintUltLinA
            frsTemp.AddNew()
            frsTemp.Fields("LINI_RS").Value = dgViewLinRS.Rows(sintIfor).Cells(1).Value
            frsTemp.Fields("LINOUT_RS").Value = dgViewLinRS.Rows(sintIfor).Cells(2).Value
            frsTemp.Update()
        Next
        frsTemp.Close()

        'Realizar o acesso a outra tabela para fazer o arquivamento
        fstrSQLTemp = "SELECT * FROM RS_Temp ORDER BY LINI_RS DESC ;"
        ' The DESC order on LINI_RS decides the new row order. For example, pairs (4,x),(7,y) are
        ' written back as (7,y),(4,x).
        frsTemp = gdbTrab.OpenRecordset(fstrSQLTemp, RecordsetTypeEnum.dbOpenDynaset)
        If Not frsTemp.EOF Then
            Dim sintCuont As Integer = 0
            Do While Not frsTemp.EOF
                dgViewLinRS.Rows(sintCuont).Cells(1).Value = frsTemp.Fields("LINI_RS").Value
                dgViewLinRS.Rows(sintCuont).Cells(2).Value = frsTemp.Fields("LINOUT_RS").Value
                frsTemp.MoveNext()
                sintCuont = sintCuont + 1
            Loop
        End If
        frsTemp.Close()
        Application.UseWaitCursor = False
    End Sub

End Class
