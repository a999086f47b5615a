' Option Compare Text makes string comparisons in this file case-insensitive. The form code edits
' a two-column table of points held in dgViewLin, where cell 1 is the input value and cell 2 the
' output value. The sort handler copies the first N rows into a temporary DAO table LIN_Temp in
' gdbTrab, reads them back ordered by output descending, and overwrites the same rows. Two factor
' handlers apply a multiply, add or subtract factor, chosen by radio buttons, to every row of one
' column. They then reset the text box to the value that leaves the column unchanged.
Option Compare Text
Imports DAO

Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs one input value with its output value, both as Single.
    ''' </summary>
    Public Structure LinAux
        Dim sintLinIn As Single
        Dim sintLinOut As Single
    End Structure

    '   ordenação    ====
    Private Sub cmdOrdenarDecrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLINOUT.Click
        Dim InicioVetor As Integer
        Dim FimVetor As Integer
        Dim Resposta As String

        Dim rsLin As DAO.Recordset
        Dim fld As DAO.Field
        Dim TDF As DAO.TableDef

        ' This default is always replaced by the parsed reply or abandoned by Exit Sub. Cancelling
        ' the InputBox returns an empty string, which CInt rejects, so cancel shows the
        ' invalid-value message.
        FimVetor = 20

        Try
            Try
                Resposta = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                FimVetor = CInt(Resposta)
                ' The reply is a count of points and becomes the last zero-based row index; for
                ' example, 15 sorts rows 0 to 14.
                FimVetor = FimVetor - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", vbCritical)
                Exit Sub
            End Try

            ' Activate the busy cursor for the entire application.
            Application.UseWaitCursor = True

            InicioVetor = 0
            ' The old table is dropped first so that appending a new TableDef with the same name
            ' does not clash.
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Create a new TableDef object.
            TDF = New TableDef()
            TDF.Name = "LIN_Temp"

            fld = New Field()
            fld.Name = "LININ"
            ' dbSingle keeps the decimal places of the points.
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4

            TDF.Fields.Append(fld)

            fld = New Field()
            fld.Name = "LINOUT"
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4

            TDF.Fields.Append(fld)

            gdbTrab.TableDefs.Append(TDF)

            ' Armazena todos os endereços analógicos em uma tabela
            rsLin = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)

            Try
                ' A count larger than the grid's row count makes Rows(index) throw. The outer
                ' Catch then reports failure, while Finally still closes the recordset.
                For index = InicioVetor To FimVetor
                    rsLin.AddNew()

                    rsLin.Fields("LININ").value = dgViewLin.Rows(index).Cells(1).Value
                    rsLin.Fields("LINOUT").value = dgViewLin.Rows(index).Cells(2).Value
                    rsLin.Update()
                Next
            Finally
                rsLin.Close()
            End Try

            ' Ordena a tabela pela linha de saída
            Dim rsLin1 As DAO.Recordset
            Dim strSQL As String

            strSQL = "SELECT * FROM LIN_Temp ORDER BY LINOUT DESC ;"
            rsLin1 = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            ' Sorted pairs are written back into rows 0 upward, so rows beyond the sorted range
            ' keep their values. For example, outputs 1, 3, 2 become 3, 2, 1, and each input moves
            ' with its output.
            If Not rsLin1.EOF Then
                Dim ctrLin As Integer
                ctrLin = 0
                While Not rsLin1.EOF
                    dgViewLin.Rows(ctrLin).Cells(1).Value = rsLin1.Fields("LININ").value
                    dgViewLin.Rows(ctrLin).Cells(2).Value = rsLin1.Fields("LINOUT").value
                    rsLin1.MoveNext()
                    ctrLin += 1
                End While
            End If

            rsLin1.Close()

            ' Resume the normal cursor.
            Application.UseWaitCursor = False

        Catch ex As Exception
            ' Without this reset, an error would leave the application showing the busy cursor.
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
            Exit Sub

        End Try

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabVS2.CheckedChanged

    End Sub

    Private Sub chkHabVS1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabVS1.CheckedChanged

    End Sub

    Private Sub cmdLinAnaGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinAnaGrafico.Click

        frmWUC211_RepGrafLin.ShowDialog()

    End Sub

    Private Sub cmdFatorMulLINI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulLINI.Click
        If Not IsNumeric(Me.txtFatorMulLINI.Text) Then
            MsgBox(GetStrings(530 + gintLanguage), vbExclamation)
            ' Non-numeric text is replaced by 1 and nothing is applied.
            Me.txtFatorMulLINI.Text = 1
        Else
            Try
                ' The loop counter runs from 1 and i - 1 gives the zero-based row index.
                For i As Byte = 1 To dgViewLin.Rows.Count
                    Dim SinalE As Single
                    SinalE = dgViewLin.Rows(i - 1).Cells(1).Value
                    ' Multiplication is applied to every row; for example, 1.5 with factor 2
                    ' becomes 3.
                    If radioFatorMulLINI.Checked Then
                        dgViewLin.Rows(i - 1).Cells(1).Value = SinalE * CDbl(Me.txtFatorMulLINI.Text)
                    End If
                    ' Adding and subtracting only touch rows whose input value is above zero, so
                    ' zero or empty points are left as they are.
                    If radioFatorAdiLINI.Checked And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                        dgViewLin.Rows(i - 1).Cells(1).Value = SinalE + CDbl(Me.txtFatorMulLINI.Text)
                    End If
                    If radioFatorSubLINI.Checked And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                        dgViewLin.Rows(i - 1).Cells(1).Value = SinalE - CDbl(Me.txtFatorMulLINI.Text)
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            dgViewLin.Update()

            ' The factor is reset to 1 for multiply and 0 for add or subtract, so a repeated click
            ' without a new value changes nothing.
            If radioFatorMulLINI.Checked Then Me.txtFatorMulLINI.Text = 1
            If radioFatorAdiLINI.Checked Then Me.txtFatorMulLINI.Text = 0
            If radioFatorSubLINI.Checked Then Me.txtFatorMulLINI.Text = 0

        End If
    End Sub

    Private Sub cmdFatorMulLINO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulLINO.Click
        If Not IsNumeric(Me.txtFatorMulLINO.Text) Then
            MsgBox(GetStrings(530 + gintLanguage), vbExclamation)
            ' Non-numeric text is replaced by 1 and the output column is left unchanged.
            Me.txtFatorMulLINO.Text = 1
        Else
            Try
                For i As Byte = 1 To dgViewLin.Rows.Count

                    Dim SinalE As Single
                    SinalE = dgViewLin.Rows(i - 1).Cells(2).Value

                    If radioFatorMulLINO.Checked Then
                        dgViewLin.Rows(i - 1).Cells(2).Value = SinalE * CDbl(Me.txtFatorMulLINO.Text)
                    End If

                    ' Adding and subtracting here change the output cell, but the test is on the
                    ' input cell: only rows whose input is above zero are changed.
                    If radioFatorAdiLINO.Checked And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                        dgViewLin.Rows(i - 1).Cells(2).Value = SinalE + CDbl(Me.txtFatorMulLINO.Text)
                    End If

                    If radioFatorSubLINO.Checked And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                        dgViewLin.Rows(i - 1).Cells(2).Value = SinalE - CDbl(Me.txtFatorMulLINO.Text)
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            dgViewLin.Update()

            ' As in the input handler, the factor is reset so that it has no effect on the next
            ' click.
            If radioFatorMulLINO.Checked Then Me.txtFatorMulLINO.Text = 1
            If radioFatorAdiLINO.Checked Then Me.txtFatorMulLINO.Text = 0
            If radioFatorSubLINO.Checked Then Me.txtFatorMulLINO.Text = 0
        End If
    End Sub

End Class
