' Event handlers for editing the linearization grid dgViewLin, where column 1 holds each point's
' input value and column 2 its output value. The insert and delete buttons first copy every row's
' pair into fdgvAuxLin. They then rewrite the grid shifted one row down or up, reading only from
' that copy. The four sort buttons copy the first rows into a DAO table LIN_Temp in gdbTrab,
' reopen it with an ORDER BY, and write the records back over the same rows. The factor buttons
' scale or offset one column in place. Each long operation clears the wait cursor on success and
' again in its Catch.
Option Compare Text

Imports System.IO.File
Imports DevExpress.XtraEditors.Repository
Imports DAO

Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LinAux holds one linearization point as a pair of Singles. The insert and delete handlers
    ''' fill fdgvAuxLin with elements of this type before they overwrite the grid.
    ''' </summary>
    Structure LinAux
        ''' <summary>
        ''' Value from grid column 1, converted to Single on assignment.
        ''' </summary>
        Dim sintLinIn As Single
        ''' <summary>
        ''' Value from grid column 2, converted to Single on assignment.
        ''' </summary>
        Dim sintLinOut As Single
    End Structure ''LinAux

    Private Sub cmdAddLineDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLineDown.Click

        Try
            ' Y is the row index of the current cell and decides where the blank point goes.
            ' Columns are always addressed by the fixed indexes 1 and 2 below.
            Dim intSelLinha As Integer = dgViewLin.CurrentCellAddress.Y

            Dim intSelColuna As Integer = dgViewLin.CurrentCellAddress.X

            ' Answering No leaves before the wait cursor is set, so there is nothing to restore.
            If MsgBox("Os valores de linearização serão deslocados para baixo. Portanto, o último ponto será perdido. Você deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbNo Then Exit Sub

            Application.UseWaitCursor = True

            Dim dgvAux As New System.Windows.Forms.DataGridView

            Dim i As Integer
            ' The snapshot comes first. Each row below intSelLinha copies from i - 1, which the loop
            ' has already overwritten one step earlier.
            For i = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(i).sintLinIn = dgViewLin.Rows(i).Cells(1).Value
                fdgvAuxLin(i).sintLinOut = dgViewLin.Rows(i).Cells(2).Value
            Next


            For i = 0 To dgViewLin.Rows.Count - 1
                ' Rows above intSelLinha are left as they are; only the selected row and the rows
                ' below it are rewritten.
                If i >= intSelLinha Then
                    If i = intSelLinha Then
                        ' The freed row gets 0/0. With intSelLinha = 3, row 3 becomes 0/0, row 4
                        ' gets the old row 3, and so on.
                        dgViewLin.Rows(i).Cells(1).Value = 0
                        dgViewLin.Rows(i).Cells(2).Value = 0
                    Else
                        If i > intSelLinha Then
                            dgViewLin.Rows(i).Cells(1).Value = fdgvAuxLin(i - 1).sintLinIn
                            dgViewLin.Rows(i).Cells(2).Value = fdgvAuxLin(i - 1).sintLinOut
                        End If
                    End If ''(i = intSelLinha)
                Else
                    If i < intSelLinha Then
                    End If
                End If
            Next ''i
            ' The cursor is cleared both here and in the Catch, because any grid or array error
            ' jumps straight to the handler.
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try

    End Sub ''cmdAddLineDown_Click

    Private Sub cmdDelLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelLine.Click
        Try
            ' The current row is removed by pulling every later row up one place.
            Dim intSelLinha As Integer = dgViewLin.CurrentCellAddress.Y

            Dim intSelColuna As Integer = dgViewLin.CurrentCellAddress.X

            If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbNo Then Exit Sub

            Application.UseWaitCursor = True

            Dim dgvAux As New System.Windows.Forms.DataGridView

            Dim i As Integer
            ' As in cmdAddLineDown_Click, the whole grid is copied before the rewrite, and the
            ' rewrite reads only from that copy.
            For i = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(i).sintLinIn = dgViewLin.Rows(i).Cells(1).Value
                fdgvAuxLin(i).sintLinOut = dgViewLin.Rows(i).Cells(2).Value
            Next

            For i = 0 To dgViewLin.Rows.Count - 1
                If i >= intSelLinha Then
                    ' With intSelLinha = 2, row 2 takes the old row 3 and row 3 takes the old row
                    ' 4, on to the end of the grid. The selected point disappears and every later
                    ' point moves up one row.
                    dgViewLin.Rows(i).Cells(1).Value = fdgvAuxLin(i + 1).sintLinIn
                    dgViewLin.Rows(i).Cells(2).Value = fdgvAuxLin(i + 1).sintLinOut
                Else
                    If i < intSelLinha Then

                    End If
                End If
            Next ''i
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub '' cmdDelLine_Click

    Private Sub cmdOrdenarCrescenteLININ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLININ.Click
        Try
            ' The 20 is replaced by the InputBox result; the dialog itself proposes 15.
            Dim x As Integer = 20
            Try
                ' The reply is converted to Integer on assignment. An empty reply from Cancel, or
                ' non-numeric text, throws here, and the inner Catch reports it and exits before
                ' the wait cursor is set.
                x = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
                ' The user gives a count of points, but the loop below needs a last row index.
                ' Entering 15 gives x = 14, so rows 0 to 14 are sorted and any later rows keep
                ' their values.
                x = x - 1
            Catch a As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ' The old LIN_Temp is removed by name before the new definition is appended to
            ' gdbTrab.TableDefs. In DAO, appending a TableDef whose name is already present raises
            ' an error.
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            Dim tdTabela As New TableDef
            tdTabela.Name = "LIN_Temp"

            Dim fCampo As Field


            fCampo = New Field
            fCampo.Name = "LININ"
            ' dbSingle keeps the decimal places of the points.
            fCampo.Type = DataTypeEnum.dbSingle
            ' Four bytes is the storage size of a dbSingle.
            fCampo.Size = 4
            tdTabela.Fields.Append(fCampo)

            fCampo = New Field
            fCampo.Name = "LINOUT"
            fCampo.Type = DataTypeEnum.dbSingle
            fCampo.Size = 4
            tdTabela.Fields.Append(fCampo)

            gdbTrab.TableDefs.Append(tdTabela)

            Dim rclAux As Recordset

            ' The dynaset is opened only to append rows. If x exceeds the last grid row index,
            ' Rows(i) throws; the Finally still closes the recordset and the outer Catch shows the
            ' failure message.
            rclAux = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)

            Try
                For i As Integer = 0 To x
                    With rclAux
                        .AddNew()
                        ' Each record carries both columns of one row, so sorting moves every
                        ' output value together with its input.
                        .Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                        .Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                        .Update()
                    End With
                Next ''i
            Finally
                rclAux.Close()
            End Try

            ' This ORDER BY is what sets the result. Each of the other three sort handlers repeats
            ' this method with another column or direction.
            Dim strQuery As String = "SELECT * FROM LIN_Temp ORDER BY LININ ASC ;"
            rclAux = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)
            Dim j As Integer
            ' Rows are written back from row 0 in query order, one per record, so the first x + 1
            ' rows are rewritten. Example: LININ 5, 1, 3 in rows 0 to 2, with 3 entered, come back
            ' as 1, 3, 5, each with its own LINOUT.
            If rclAux.EOF = False Then
                j = 0
                Do Until rclAux.EOF
                    dgViewLin.Rows(j).Cells(1).Value = rclAux.Fields("LININ").Value
                    dgViewLin.Rows(j).Cells(2).Value = rclAux.Fields("LINOUT").Value
                    rclAux.MoveNext()
                    j = j + 1

                Loop
            End If '' (rclAux.EOF = false)
            rclAux.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub ''cmdOrdenarCrescenteLININ_Click

    Private Sub cmdOrdenarDecrescenteLININ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLININ.Click
        Try
            Dim x As Integer = 20
            Try
                ' Same flow as cmdOrdenarCrescenteLININ_Click: the count entered minus one gives
                ' the last row copied into LIN_Temp.
                x = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                x = x - 1
            Catch a As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            Dim tdTabela As New TableDef
            tdTabela.Name = "LIN_Temp"

            Dim fCampo As Field


            fCampo = New Field
            fCampo.Name = "LININ"
            fCampo.Type = DataTypeEnum.dbSingle
            fCampo.Size = 4
            tdTabela.Fields.Append(fCampo)

            fCampo = New Field
            fCampo.Name = "LINOUT"
            fCampo.Type = DataTypeEnum.dbSingle
            fCampo.Size = 4
            tdTabela.Fields.Append(fCampo)

            gdbTrab.TableDefs.Append(tdTabela)

            Dim rclAux As Recordset

            rclAux = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)

            Try
                For i As Integer = 0 To x
                    With rclAux
                        .AddNew()
                        .Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                        .Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                        .Update()
                    End With
                Next ''i
            Finally
                rclAux.Close()
            End Try

            ' DESC puts the largest input first: inputs 5, 1, 3 come back as 5, 3, 1, each keeping
            ' its output.
            Dim strQuery As String = "SELECT * FROM LIN_Temp ORDER BY LININ DESC ;"

            rclAux = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)
            Dim j As Integer
            If rclAux.EOF = False Then
                j = 0
                Do Until rclAux.EOF
                    dgViewLin.Rows(j).Cells(1).Value = rclAux.Fields("LININ").Value
                    dgViewLin.Rows(j).Cells(2).Value = rclAux.Fields("LINOUT").Value
                    rclAux.MoveNext()
                    j = j + 1

                Loop
            End If '' (rclAux.EOF = false)
            rclAux.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub ''cmdOrdenarDecrescenteLININ_Click

    Private Sub cmdOrdenarCrescenteLINOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLINOUT.Click
        Try
            Dim x As Integer = 20
            Try
                x = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
                x = x - 1
            Catch a As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            Dim tdTabela As New TableDef
            tdTabela.Name = "LIN_Temp"

            Dim fCampo As Field


            fCampo = New Field
            fCampo.Name = "LININ"
            fCampo.Type = DataTypeEnum.dbSingle
            fCampo.Size = 4
            tdTabela.Fields.Append(fCampo)

            fCampo = New Field
            fCampo.Name = "LINOUT"
            fCampo.Type = DataTypeEnum.dbSingle
            fCampo.Size = 4
            tdTabela.Fields.Append(fCampo)

            gdbTrab.TableDefs.Append(tdTabela)

            Dim rclAux As Recordset

            rclAux = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)

            Try
                For i As Integer = 0 To x
                    With rclAux
                        .AddNew()
                        .Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                        .Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                        .Update()
                    End With
                Next ''i
            Finally
                rclAux.Close()
            End Try

            ' Sorting on LINOUT orders the points by output. Each input moves with its output
            ' because both come from the same record.
            Dim strQuery As String = "SELECT * FROM LIN_Temp ORDER BY LINOUT ASC ;"
            rclAux = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)
            Dim j As Integer
            If rclAux.EOF = False Then
                j = 0
                Do Until rclAux.EOF
                    dgViewLin.Rows(j).Cells(1).Value = rclAux.Fields("LININ").Value
                    dgViewLin.Rows(j).Cells(2).Value = rclAux.Fields("LINOUT").Value
                    rclAux.MoveNext()
                    j = j + 1

                Loop
            End If '' (rclAux.EOF = false)
            rclAux.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub ''cmdOrdenarCrescenteLINOUT_Click

    Private Sub cmdOrdenarDecrescenteLINOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLINOUT.Click
        ' Here x is declared outside the Try, unlike in the other three sort handlers; the flow is
        ' otherwise the same.
        Dim x As Integer = 20
        Try

            Try
                x = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                x = x - 1
            Catch a As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            Dim tdTabela As New TableDef
            tdTabela.Name = "LIN_Temp"

            Dim fCampo As Field


            fCampo = New Field
            fCampo.Name = "LININ"
            fCampo.Type = DataTypeEnum.dbSingle
            fCampo.Size = 4
            tdTabela.Fields.Append(fCampo)

            fCampo = New Field
            fCampo.Name = "LINOUT"
            fCampo.Type = DataTypeEnum.dbSingle
            fCampo.Size = 4
            tdTabela.Fields.Append(fCampo)

            gdbTrab.TableDefs.Append(tdTabela)

            Dim rclAux As Recordset

            rclAux = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)

            Try
                For i As Integer = 0 To x
                    With rclAux
                        .AddNew()
                        .Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                        .Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                        .Update()
                    End With
                Next ''i
            Finally
                rclAux.Close()
            End Try

            ' Outputs 2, 8, 4 come back as 8, 4, 2, each with its own input.
            Dim strQuery As String = "SELECT * FROM LIN_Temp ORDER BY LINOUT DESC ;"
            rclAux = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)
            Dim j As Integer
            If rclAux.EOF = False Then
                j = 0
                Do Until rclAux.EOF
                    dgViewLin.Rows(j).Cells(1).Value = rclAux.Fields("LININ").Value
                    dgViewLin.Rows(j).Cells(2).Value = rclAux.Fields("LINOUT").Value
                    rclAux.MoveNext()
                    j = j + 1

                Loop
            End If '' (rclAux.EOF = false)
            rclAux.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub ''cmdOrdenarDecrescenteLINOUT_Click

    Private Sub cmdLinAnaGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinAnaGrafico.Click
        ' ShowDialog opens the chart form modally, so this form waits until the chart form is
        ' closed.
        frmWUI101_RepGrafLin.ShowDialog()
    End Sub ''cmdLinAnaGrafico_Click

    Private Sub cmdFatorMulLINI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulLINI.Click
        ' For non-numeric factor text, a message from GetStrings at an index offset by
        ' gintLanguage is shown. The box is reset to 1 and the grid is not touched.
        If Not (IsNumeric(txtFatorMulLINI.Text)) Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulLINI.Text = 1
        Else

            Try
                Dim i As Single

                For j As Byte = 1 To dgViewLin.Rows.Count
                    ' i is a Single, so each cell is converted to Single before the arithmetic.
                    ' What is written back is the result of combining it with the Double from
                    ' CDbl.
                    i = dgViewLin.Rows(j - 1).Cells(1).Value
                    ' The three radio tests are separate Ifs. Multiply scales every row, while add
                    ' and subtract change only rows whose column-1 value is above zero, so points
                    ' left at 0 stay 0. Example: factor 2 in add mode turns 10 into 12 and leaves
                    ' 0 as 0.
                    If radioFatorMulLINI.Checked = True Then dgViewLin.Rows(j - 1).Cells(1).Value = i * CDbl(txtFatorMulLINI.Text)
                    If radioFatorAdiLINI.Checked = True And dgViewLin.Rows(j - 1).Cells(1).Value > 0 Then dgViewLin.Rows(j - 1).Cells(1).Value = i + CDbl(txtFatorMulLINI.Text)
                    If radioFatorSubLINI.Checked = True And dgViewLin.Rows(j - 1).Cells(1).Value > 0 Then dgViewLin.Rows(j - 1).Cells(1).Value = i - CDbl(txtFatorMulLINI.Text)
                Next j
            Catch a As Exception
                ' An error in any row stops the loop there. Rows already changed keep their new
                ' values, and the exception text is shown.
                MessageBox.Show(a.Message)
            End Try
            dgViewLin.Update()
            ' The box returns to the neutral value of the active mode, 1 for multiply and 0 for
            ' add or subtract, so clicking again leaves the grid unchanged.
            If radioFatorMulLINI.Checked = True Then txtFatorMulLINI.Text = 1
            If radioFatorAdiLINI.Checked = True Then txtFatorMulLINI.Text = 0
            If radioFatorSubLINI.Checked = True Then txtFatorMulLINI.Text = 0

        End If
    End Sub ''cmdFatorMulLINI_Click

    Private Sub cmdFatorMulLINO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulLINO.Click
        If Not (IsNumeric(txtFatorMulLINO.Text)) Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulLINO.Text = 1
        Else

            Try
                Dim i As Single

                For j As Byte = 1 To dgViewLin.Rows.Count
                    ' Column 2, the output, is what changes here, but the add and subtract tests
                    ' still read column 1. A row is offset only when its input is above zero,
                    ' whatever its output is.
                    i = dgViewLin.Rows(j - 1).Cells(2).Value
                    If radioFatorMulLINO.Checked = True Then dgViewLin.Rows(j - 1).Cells(2).Value = i * CDbl(txtFatorMulLINO.Text)
                    If radioFatorAdiLINO.Checked = True And dgViewLin.Rows(j - 1).Cells(1).Value > 0 Then dgViewLin.Rows(j - 1).Cells(2).Value = i + CDbl(txtFatorMulLINO.Text)
                    If radioFatorSubLINO.Checked = True And dgViewLin.Rows(j - 1).Cells(1).Value > 0 Then dgViewLin.Rows(j - 1).Cells(2).Value = i - CDbl(txtFatorMulLINO.Text)
                Next j
            Catch a As Exception
                MessageBox.Show(a.Message)
            End Try
            dgViewLin.Update()
            ' Same reset as for the input column: 1 after multiply, 0 after add or subtract.
            If radioFatorMulLINO.Checked = True Then txtFatorMulLINO.Text = 1
            If radioFatorAdiLINO.Checked = True Then txtFatorMulLINO.Text = 0
            If radioFatorSubLINO.Checked = True Then txtFatorMulLINO.Text = 0
        End If
    End Sub

    Private Sub optModoTotalizador_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optModoTotalizador.CheckedChanged

        ' Only the two label captions change: Totalização wording when optModoTotalizador is
        ' checked, Contagem wording otherwise.
        If (optModoTotalizador.Checked = True) Then
            lblTotAcumulada.Text = "Totalização Acumulada:"
            lblTotParcial.Text = "Totalização Parcial:"
        Else
            lblTotAcumulada.Text = "Contagem Acumulada:"
            lblTotParcial.Text = "Contagem Parcial:"

        End If '' (optModoTotalizador.Checked = True)

    End Sub ''optModoTotalizador_CheckedChanged

End Class
