' Lets the user reorder and rescale the LININ/LINOUT point pairs held in columns 1 and 2 of the
' dgViewLin grid. Each sort handler copies the first N rows into a scratch DAO table, LIN_Temp, in
' gdbTrab. It then reads them back through an ORDER BY on LINOUT and overwrites the same grid rows
' in that order, so each pair stays together. The factor handlers multiply, add or subtract the
' value in a text box on one column of every row, then reset the box to a neutral value. The grid
' is the only state shared between handlers, and LIN_Temp is rebuilt on every sort.
Option Compare Text

Imports DAO

Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.XY
Imports Nevron.Chart.Annotation
Imports Nevron.Chart.Styles

Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one input/output pair as Singles, matching the types of the two grid columns.
    ''' </summary>
    Public Structure LinAux
        Public sintLinIn As Single
        Public sintLinOut As Single
    End Structure


    Private Sub cmdOrdenarCrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLINOUT.Click
        Try


            ' Fallback value only. A reply that does not convert to Integer, including the empty
            ' reply from Cancel, lands in the catch and ends the handler before anything changes.
            Dim intPontoFinal As Integer = 20
            Try
                intPontoFinal = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
                ' Turns the 1-based point count into the last 0-based row index: answering 15
                ' gives 14, so rows 0 to 14 (fifteen rows) are sorted and later rows are left as
                ' they are.
                intPontoFinal = intPontoFinal - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ' Drops any LIN_Temp left by an earlier sort, so appending the new TableDef does not
            ' clash with an existing name.
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            Dim sdbTemp As TableDef
            sdbTemp = New TableDef
            sdbTemp.Name = "LIN_Temp"

            Dim pdbfLinIn As DAO.Field
            pdbfLinIn = New DAO.Field
            pdbfLinIn.Name = "LININ"
            ' dbSingle keeps the decimal places of the points.
            pdbfLinIn.Type = DAO.DataTypeEnum.dbSingle
            pdbfLinIn.Size = 4
            sdbTemp.Fields.Append(pdbfLinIn)

            Dim pdbfLinOut As DAO.Field
            pdbfLinOut = New DAO.Field
            pdbfLinOut.Name = "LINOUT"
            pdbfLinOut.Type = DAO.DataTypeEnum.dbSingle
            pdbfLinOut.Size = 4
            sdbTemp.Fields.Append(pdbfLinOut)

            ' The table exists in gdbTrab only once it is appended, and the recordset opened next
            ' needs it.
            gdbTrab.TableDefs.Append(sdbTemp)

            Dim rs As DAO.Recordset
            rs = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Try
                ' A point count larger than the grid's row count makes Rows(i) throw. The Finally
                ' still closes the recordset, and the outer handler shows the generic message.
                For i As Integer = 0 To intPontoFinal
                    rs.AddNew()
                    rs.Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                    rs.Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                    rs.Update(, False)
                Next
            Finally
                rs.Close()
            End Try


            Dim strSQL As String

            ' Sorting whole records by LINOUT moves each LININ along with its partner, since both
            ' values come from the same record.
            strSQL = "SELECT * FROM LIN_Temp ORDER BY LINOUT ASC ;"

            rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' The read-back writes exactly as many rows as were inserted, starting at row 0, so
            ' only the rows chosen by the point count are overwritten.
            If rs.EOF = False Then
                Dim i As Integer = 0
                While rs.EOF = False
                    dgViewLin.Rows(i).Cells(1).Value = rs.Fields("LININ").Value
                    dgViewLin.Rows(i).Cells(2).Value = rs.Fields("LINOUT").Value
                    rs.MoveNext()
                    i = i + 1
                End While
            End If
            rs.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            ' Restores the cursor on the failure path, because the reset at the end of the Try is
            ' skipped when an exception occurs.
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the ascending sort, differing only in the prompt text and the DESC order.
    ''' </summary>
    Private Sub cmdOrdenarDecrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLINOUT.Click

        Dim intPontoFinal As Integer = 20

        Try

            Try
                intPontoFinal = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                intPontoFinal = intPontoFinal - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            Dim sdbTemp As TableDef
            sdbTemp = New TableDef
            sdbTemp.Name = "LIN_Temp"

            Dim pdbfLinIn As DAO.Field
            pdbfLinIn = New DAO.Field
            pdbfLinIn.Name = "LININ"
            pdbfLinIn.Type = DAO.DataTypeEnum.dbSingle
            pdbfLinIn.Size = 4
            sdbTemp.Fields.Append(pdbfLinIn)

            Dim pdbfLinOut As DAO.Field
            pdbfLinOut = New DAO.Field
            pdbfLinOut.Name = "LINOUT"
            pdbfLinOut.Type = DAO.DataTypeEnum.dbSingle
            pdbfLinOut.Size = 4
            sdbTemp.Fields.Append(pdbfLinOut)

            gdbTrab.TableDefs.Append(sdbTemp)

            Dim rs As DAO.Recordset
            rs = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            Try
                For i As Integer = 0 To intPontoFinal
                    rs.AddNew()
                    rs.Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                    rs.Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                    rs.Update(, False)
                Next
            Finally
                rs.Close()
            End Try


            Dim strSQL As String

            strSQL = "SELECT * FROM LIN_Temp ORDER BY LINOUT DESC ;"

            rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rs.EOF = False Then
                Dim i As Integer = 0
                While rs.EOF = False

                    dgViewLin.Rows(i).Cells(1).Value = rs.Fields("LININ").Value
                    dgViewLin.Rows(i).Cells(2).Value = rs.Fields("LINOUT").Value


                    rs.MoveNext()
                    i = i + 1
                End While
            End If
            rs.Close()

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try


    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabVS2.CheckedChanged

    End Sub

    Private Sub chkHabVS1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabVS1.CheckedChanged

    End Sub

    Private Sub cmdLinAnaGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinAnaGrafico.Click
        ' Opens frmWUC211_RepGrafLin modally, so this handler waits until that form is closed.
        frmWUC211_RepGrafLin.ShowDialog()

    End Sub

    ''' <summary>
    ''' Applies the value in txtFatorMulLINI to column 1 (LININ) of every grid row, using the
    ''' operation chosen by the three radio buttons.
    ''' </summary>
    Private Sub cmdFatorMulLINI_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFatorMulLINI.Click
        ' A non-numeric entry shows the localized warning (string 530 offset by gintLanguage) and
        ' resets the box to 1 without touching the grid.
        If Not IsNumeric(txtFatorMulLINI.Text) Then
            MsgBox(Mod_General.GetStrings((530 + Mod_General.gintLanguage)), MsgBoxStyle.Exclamation)
            txtFatorMulLINI.Text = 1
            Exit Sub
        End If

        Try
            ' The Byte counter runs from 1 to Rows.Count and indexes row i - 1, which covers rows
            ' 0 to Count - 1.
            For i As Byte = 1 To dgViewLin.Rows.Count
                Dim sngValor As Single

                sngValor = dgViewLin.Rows(i - 1).Cells(1).Value

                ' Multiplication applies to every row, whatever its sign; for example, a value of
                ' 3.5 with a factor of 2 becomes 7.
                If radioFatorMulLINI.Checked Then
                    dgViewLin.Rows(i - 1).Cells(1).Value = (sngValor * CDbl(txtFatorMulLINI.Text))
                End If

                ' Add and subtract only touch rows whose column-1 value is above zero, so zero and
                ' negative points stay as they are. For example, 3.5 plus 0.5 gives 4, while 0
                ' stays 0.
                If radioFatorAdiLINI.Checked And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(i - 1).Cells(1).Value = (sngValor + CDbl(txtFatorMulLINI.Text))
                End If

                If radioFatorSubLINI.Checked And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(i - 1).Cells(1).Value = (sngValor - CDbl(txtFatorMulLINI.Text))
                End If
            Next

        Catch ex As Exception
            ' Any error stops the loop, so rows before the failing one keep their new values.
            MessageBox.Show(ex.Message)
        End Try

        dgViewLin.Update()

        ' The box is reset to the neutral value, 1 for multiply or 0 for add and subtract, so
        ' pressing the button again without editing leaves the grid unchanged.
        If radioFatorMulLINI.Checked Then
            txtFatorMulLINI.Text = 1
        End If

        If radioFatorAdiLINI.Checked Then
            txtFatorMulLINI.Text = 0
        End If

        If radioFatorSubLINI.Checked Then
            txtFatorMulLINI.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the LININ handler, but reads and writes column 2 (LINOUT) using the LINO text box
    ''' and radio buttons.
    ''' </summary>
    Private Sub cmdFatorMulLINO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFatorMulLINO.Click

        If Not IsNumeric(txtFatorMulLINO.Text) Then
            MsgBox(Mod_General.GetStrings((530 + Mod_General.gintLanguage)), MsgBoxStyle.Exclamation)
            txtFatorMulLINO.Text = 1
            Exit Sub
        End If

        Try
            For i As Byte = 1 To dgViewLin.Rows.Count
                Dim sngValor As Single

                sngValor = dgViewLin.Rows(i - 1).Cells(2).Value

                If radioFatorMulLINO.Checked Then
                    dgViewLin.Rows(i - 1).Cells(2).Value = (sngValor * CDbl(txtFatorMulLINO.Text))
                End If

                ' The positivity test here reads column 1, so add and subtract on LINOUT are
                ' applied only where the row's LININ value is above zero.
                If radioFatorAdiLINO.Checked And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(i - 1).Cells(2).Value = (sngValor + CDbl(txtFatorMulLINO.Text))
                End If

                If radioFatorSubLINO.Checked And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(i - 1).Cells(2).Value = (sngValor - CDbl(txtFatorMulLINO.Text))
                End If

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        dgViewLin.Update()

        If radioFatorMulLINO.Checked Then
            txtFatorMulLINO.Text = 1
        End If

        If radioFatorAdiLINO.Checked Then
            txtFatorMulLINO.Text = 0
        End If

        If radioFatorSubLINO.Checked Then
            txtFatorMulLINO.Text = 0
        End If
    End Sub


End Class
