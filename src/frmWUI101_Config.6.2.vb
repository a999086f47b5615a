Option Compare Text

Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one input/output pair of the linearization table. Used as a snapshot while rows are
    ''' shifted.
    ''' </summary>
    Public Structure LinAux
        Dim sintLinIn As Single
        Dim sintLinOut As Single
    End Structure

    'Variável auxiliar no processamento da linearização (para deslocamento das linhas, adição de linhas, etc).

#Region " BOTÕES DA ABA LINEARIZAÇÃO "
    Private Sub cmdAddLineDown_Click(sender As Object, e As EventArgs) Handles cmdAddLineDown.Click
        Dim intSelLinha, intSelColuna As Integer

        ' Column 1 holds the input and column 2 the output value of each point.
        ' CurrentCellAddress.Y is the 0-based selected row.
        Try
            ' Captura linha e coluna selecionada no data grid.
            intSelLinha = dgViewLin.CurrentCellAddress.Y
            intSelColuna = dgViewLin.CurrentCellAddress.X

            ' Questiona usuário sobre a operação de adição de linhas.
            If MsgBox("Os valores de linearização serão deslocados para baixo. Portanto, o último ponto será perdido. Você deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            ' Indica processamento.
            Application.UseWaitCursor = True

            Dim objDataGrid As New DataGridView

            ' Guarda valores de linearização antes da adição de mais uma linha.
            For ix = 0 To dgViewLin.Rows.Count - 1
                ' The whole grid is copied before shifting because the loop below overwrites rows
                ' in place. Reading back from the grid would return values already moved. The
                ' array must hold at least Rows.Count entries.
                fdgvAuxLin(ix).sintLinIn = dgViewLin.Rows.Item(ix).Cells(1).Value
                fdgvAuxLin(ix).sintLinOut = dgViewLin.Rows.Item(ix).Cells(2).Value
            Next

            ' Preenche com os valores anteriores nas linhas dos Grids (deslocando os valores).
            For iNumPoint = 0 To dgViewLin.Rows.Count - 1
                ' Rows above the selection keep their values. The selected row is cleared and each
                ' later row takes its predecessor's value, so the old last point is lost. Example:
                ' rows a,b,c,d with row 1 selected become a,0,b,c.
                If iNumPoint >= intSelLinha Then
                    If iNumPoint = intSelLinha Then
                        ' The inserted point starts as 0/0. Add and subtract factors skip rows
                        ' whose input is 0.
                        dgViewLin.Rows.Item(iNumPoint).Cells(1).Value = 0
                        dgViewLin.Rows.Item(iNumPoint).Cells(2).Value = 0
                    ElseIf iNumPoint > intSelLinha Then
                        ' The value comes from the snapshot at the previous index, which still
                        ' holds the row's original content.
                        dgViewLin.Rows.Item(iNumPoint).Cells(1).Value = fdgvAuxLin(iNumPoint - 1).sintLinIn
                        dgViewLin.Rows.Item(iNumPoint).Cells(2).Value = fdgvAuxLin(iNumPoint - 1).sintLinOut
                    End If
                End If
            Next

            ' The wait cursor is cleared on both the normal and the exception path, so a failed
            ' shift does not leave it on.
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub cmdDelLine_Click(sender As Object, e As EventArgs) Handles cmdDelLine.Click
        Dim intSelLinha, intSelColuna As Integer

        Try
            ' Captura linha e coluna selecionada no data grid.
            intSelLinha = dgViewLin.CurrentCellAddress.Y
            intSelColuna = dgViewLin.CurrentCellAddress.X

            ' Questiona usuário sobre a operação de remoção da linha.
            If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            ' Indica processamento.
            Application.UseWaitCursor = True

            Dim objDataGrid As New DataGridView

            ' Guarda valores de linearização antes da remoção da linha.
            For ix = 0 To dgViewLin.Rows.Count - 1
                ' Snapshot taken before shifting, since each row is overwritten with data from the
                ' row below.
                fdgvAuxLin(ix).sintLinIn = dgViewLin.Rows.Item(ix).Cells(1).Value
                fdgvAuxLin(ix).sintLinOut = dgViewLin.Rows.Item(ix).Cells(2).Value
            Next

            ' Preenche com os valores anteriores nas linhas dos Grids (deslocando os valores).
            For iNumPoint = 0 To dgViewLin.Rows.Count - 1
                ' Each row from the selection on takes the next row's values and the last row
                ' reads index Rows.Count, so the array needs Rows.Count + 1 entries. Example: rows
                ' a,b,c,d with row 1 selected become a,c,d and then whatever the extra entry
                ' holds.
                If iNumPoint >= intSelLinha Then
                    dgViewLin.Rows.Item(iNumPoint).Cells(1).Value = fdgvAuxLin(iNumPoint + 1).sintLinIn
                    dgViewLin.Rows.Item(iNumPoint).Cells(2).Value = fdgvAuxLin(iNumPoint + 1).sintLinOut
                Else
                End If
            Next

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ' Ordena valores de entrada da linearização de forma crescente.
    Private Sub cmdOrdenarCrescenteLININ_Click(sender As Object, e As EventArgs) Handles cmdOrdenarCrescenteLININ.Click
        ' The initial 20 is always replaced by the InputBox result before use.
        Dim iNumPoint% = 20
        Dim tdf As DAO.TableDef
        Dim fld As DAO.Field
        Dim rs As DAO.Recordset
        Dim sQry As String

        Try
            Try
                ' Assigning the InputBox text to an Integer converts it. Text that cannot be
                ' converted throws here, the inner handler shows the message and nothing is
                ' touched.
                iNumPoint = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
                ' The user gives a 1-based end point and the loop needs a 0-based last index.
                ' Example: 15 sorts rows 0 to 14 and leaves later rows as they were. Entering 0
                ' gives -1, so no rows are read and the grid is unchanged.
                iNumPoint -= 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            ' Indica processamento.
            Application.UseWaitCursor = True

            ' Deleta tabela temporária.
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Cria a tabela temporária.
            tdf = New DAO.TableDef
            ' LIN_Temp is dropped just before being recreated so TableDefs.Append does not meet a
            ' table left by an earlier sort.
            tdf.Name = "LIN_Temp"

            ' Cria campo LININ.
            fld = New DAO.Field
            fld.Name = "LININ"
            ' dbSingle keeps the decimal places of the points.
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4
            tdf.Fields.Append(fld)
            fld = New DAO.Field
            fld.Name = "LINOUT"
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4
            tdf.Fields.Append(fld)
            gdbTrab.TableDefs.Append(tdf)
            rs = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Adiciona valores de linearização.
            Try
                For iTemp = 0 To iNumPoint
                    ' An end point past the last grid row throws on Rows.Item. The outer handler then
                    ' resets the cursor and shows the generic message.
                    rs.AddNew()
                    rs.Fields("LININ").Value = dgViewLin.Rows.Item(iTemp).Cells(1).Value
                    rs.Fields("LINOUT").Value = dgViewLin.Rows.Item(iTemp).Cells(2).Value
                    rs.Update(DAO.UpdateCriteriaEnum.dbUpdateRegular, False)
                Next
            Finally
                rs.Close()
            End Try

            ' Inicia a geração de tabelas temporárias para exibição dos dados ordenados.        
            sQry = "SELECT * FROM LIN_Temp ORDER BY LININ ASC ;"

            ' Executa o comando SQL e abre a tabela temporária.
            rs = gdbTrab.OpenRecordset(sQry, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Coleta valores de verificação em tabela temporária e preenche variável.
            If Not rs.EOF Then
                ' Sorted pairs are written back from row 0 in order, and each input stays paired
                ' with its own output. Only as many rows as were inserted are rewritten.
                Dim iTemp As Integer = 0
                Do While Not rs.EOF
                    dgViewLin.Rows.Item(iTemp).Cells(1).Value = rs.Fields("LININ").Value
                    dgViewLin.Rows.Item(iTemp).Cells(2).Value = rs.Fields("LINOUT").Value

                    rs.MoveNext()
                    iTemp += 1
                Loop
            End If
            rs.Close()

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ' Ordena valores de entrada da linearização de forma decrescente.
    Private Sub cmdOrdenarDecrescenteLININ_Click(sender As Object, e As EventArgs) Handles cmdOrdenarDecrescenteLININ.Click
        Dim iNumPoint% = 20
        Dim tdf As DAO.TableDef
        Dim fld As DAO.Field
        Dim rs As DAO.Recordset
        Dim sQry As String

        Try
            Try
                iNumPoint = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                iNumPoint -= 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            ' Indica processamento.
            Application.UseWaitCursor = True

            ' Deleta tabela temporária.
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Cria a tabela temporária.
            tdf = New DAO.TableDef
            tdf.Name = "LIN_Temp"

            ' Cria campo LININ.
            fld = New DAO.Field
            fld.Name = "LININ"
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4
            tdf.Fields.Append(fld)
            fld = New DAO.Field
            fld.Name = "LINOUT"
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4
            tdf.Fields.Append(fld)
            gdbTrab.TableDefs.Append(tdf)
            rs = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Adiciona valores de linearização.
            Try
                For iTemp = 0 To iNumPoint
                    rs.AddNew()
                    rs.Fields("LININ").Value = dgViewLin.Rows.Item(iTemp).Cells(1).Value
                    rs.Fields("LINOUT").Value = dgViewLin.Rows.Item(iTemp).Cells(2).Value
                    rs.Update(DAO.UpdateCriteriaEnum.dbUpdateRegular, False)
                Next
            Finally
                rs.Close()
            End Try

            ' Inicia a geração de tabelas temporárias para exibição dos dados ordenados.        
            sQry = "SELECT * FROM LIN_Temp ORDER BY LININ DESC ;"

            ' Executa o comando SQL e abre a tabela temporária.
            rs = gdbTrab.OpenRecordset(sQry, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Coleta valores de verificação em tabela temporária e preenche variável.
            If Not rs.EOF Then
                Dim iTemp As Integer = 0
                Do While Not rs.EOF
                    dgViewLin.Rows.Item(iTemp).Cells(1).Value = rs.Fields("LININ").Value
                    dgViewLin.Rows.Item(iTemp).Cells(2).Value = rs.Fields("LINOUT").Value

                    rs.MoveNext()
                    iTemp += 1
                Loop
            End If
            rs.Close()

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ' Ordena valores de saída da linearização de forma crescente.
    Private Sub cmdOrdenarCrescenteLINOUT_Click(sender As Object, e As EventArgs) Handles cmdOrdenarCrescenteLINOUT.Click
        Dim iNumPoint% = 20
        Dim tdf As DAO.TableDef
        Dim fld As DAO.Field
        Dim rs As DAO.Recordset
        Dim sQry As String

        Try
            Try
                iNumPoint = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
                iNumPoint -= 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            ' Indica processamento.
            Application.UseWaitCursor = True

            ' Deleta tabela temporária.
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Cria a tabela temporária.
            tdf = New DAO.TableDef
            tdf.Name = "LIN_Temp"

            ' Cria campo LININ.
            fld = New DAO.Field
            fld.Name = "LININ"
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4
            tdf.Fields.Append(fld)
            fld = New DAO.Field
            fld.Name = "LINOUT"
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4
            tdf.Fields.Append(fld)
            gdbTrab.TableDefs.Append(tdf)
            rs = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Adiciona valores de linearização.
            Try
                For iTemp = 0 To iNumPoint
                    rs.AddNew()
                    rs.Fields("LININ").Value = dgViewLin.Rows.Item(iTemp).Cells(1).Value
                    rs.Fields("LINOUT").Value = dgViewLin.Rows.Item(iTemp).Cells(2).Value
                    rs.Update(DAO.UpdateCriteriaEnum.dbUpdateRegular, False)
                Next
            Finally
                rs.Close()
            End Try

            ' Inicia a geração de tabelas temporárias para exibição dos dados ordenados.        
            sQry = "SELECT * FROM LIN_Temp ORDER BY LINOUT ASC ;"

            ' Executa o comando SQL e abre a tabela temporária.
            rs = gdbTrab.OpenRecordset(sQry, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Coleta valores de verificação em tabela temporária e preenche variável.
            If Not rs.EOF Then
                Dim iTemp As Integer = 0
                Do While Not rs.EOF
                    dgViewLin.Rows.Item(iTemp).Cells(1).Value = rs.Fields("LININ").Value
                    dgViewLin.Rows.Item(iTemp).Cells(2).Value = rs.Fields("LINOUT").Value

                    rs.MoveNext()
                    iTemp += 1
                Loop
            End If
            rs.Close()

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ' Ordena valores de saída da linearização de forma decrescente.
    Private Sub cmdOrdenarDecrescenteLINOUT_Click(sender As Object, e As EventArgs) Handles cmdOrdenarDecrescenteLINOUT.Click
        Dim iNumPoint% = 20
        Dim tdf As DAO.TableDef
        Dim fld As DAO.Field
        Dim rs As DAO.Recordset
        Dim sQry As String

        Try
            Try
                iNumPoint = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                iNumPoint -= 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            ' Indica processamento.
            Application.UseWaitCursor = True

            ' Deleta tabela temporária.
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Cria a tabela temporária.
            tdf = New DAO.TableDef
            tdf.Name = "LIN_Temp"

            ' Cria campo LININ.
            fld = New DAO.Field
            fld.Name = "LININ"
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4
            tdf.Fields.Append(fld)
            fld = New DAO.Field
            fld.Name = "LINOUT"
            fld.Type = DAO.DataTypeEnum.dbSingle
            fld.Size = 4
            tdf.Fields.Append(fld)
            gdbTrab.TableDefs.Append(tdf)
            rs = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Adiciona valores de linearização.
            Try
                For iTemp = 0 To iNumPoint
                    rs.AddNew()
                    rs.Fields("LININ").Value = dgViewLin.Rows.Item(iTemp).Cells(1).Value
                    rs.Fields("LINOUT").Value = dgViewLin.Rows.Item(iTemp).Cells(2).Value
                    rs.Update(DAO.UpdateCriteriaEnum.dbUpdateRegular, False)
                Next
            Finally
                rs.Close()
            End Try

            ' Inicia a geração de tabelas temporárias para exibição dos dados ordenados.        
            sQry = "SELECT * FROM LIN_Temp ORDER BY LINOUT DESC ;"

            ' Executa o comando SQL e abre a tabela temporária.
            rs = gdbTrab.OpenRecordset(sQry, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Coleta valores de verificação em tabela temporária e preenche variável.
            If Not rs.EOF Then
                Dim iTemp As Integer = 0
                Do While Not rs.EOF
                    dgViewLin.Rows.Item(iTemp).Cells(1).Value = rs.Fields("LININ").Value
                    dgViewLin.Rows.Item(iTemp).Cells(2).Value = rs.Fields("LINOUT").Value

                    rs.MoveNext()
                    iTemp += 1
                Loop
            End If
            rs.Close()

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region ' BOTÕES DA ABA LINEARIZAÇÃO

#Region " RELATÓRIO ANÁLISE GRÁFICA DE LINEARIZAÇÃO "
    Private Sub cmdLinAnaGrafico_Click(sender As Object, e As EventArgs) Handles cmdLinAnaGrafico.Click
        ' Opened modally, so this form waits until the chart window closes.
        My.Forms.frmWUI101_RepGrafLin.ShowDialog()
    End Sub
#End Region

#Region " ROTINAS FATOR "

    ' Linearização: valores de entrada - Altera linearização através de fator (multiplicação, adição e subtração).
    Private Sub cmdFatorMulLINI_Click(sender As Object, e As EventArgs) Handles cmdFatorMulLINI.Click
        Dim sngLinTotId As Single

        ' Verifica se fator de multiplicação (linearização entrada) é numerico.
        If IsNumeric(txtFatorMulLINI.Text) = False Then
            ' The message index is offset by the current language. On a non-numeric factor the
            ' text returns to 1 and the table is left untouched.
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulLINI.Text = 1
            Exit Sub
        End If

        ' The Byte counter limits this loop to 255 rows. A larger row count overflows and ends in
        ' the message below, with earlier rows already changed.
        Try
            ' Varre tabela de linearização na coluna de entrada.
            For iNumPoint As Byte = 1 To dgViewLin.Rows.Count

                ' Coleta valor da tabela.
                sngLinTotId = dgViewLin.Rows.Item(iNumPoint - 1).Cells(1).Value

                ' Caso escolhidos, atribui aos valores da tabela os devidos fatores (subtração, adição ou multiplicação).
                If radioFatorMulLINI.Checked = True Then
                    ' sngLinTotId is read before any change, so each branch works from the
                    ' original cell value converted to Single.
                    dgViewLin.Rows.Item(iNumPoint - 1).Cells(1).Value = sngLinTotId * CDbl(txtFatorMulLINI.Text)
                End If
                ' Add and subtract touch only rows whose input is above zero, so zero-filled
                ' points stay zero. Multiply has no such check, but zero times any factor is still
                ' zero.
                If radioFatorAdiLINI.Checked = True And dgViewLin.Rows.Item(iNumPoint - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows.Item(iNumPoint - 1).Cells(1).Value = sngLinTotId + CDbl(txtFatorMulLINI.Text)
                End If
                If radioFatorSubLINI.Checked = True And dgViewLin.Rows.Item(iNumPoint - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows.Item(iNumPoint - 1).Cells(1).Value = sngLinTotId - CDbl(txtFatorMulLINI.Text)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Atualiza a tabela de linearização.
        dgViewLin.Update()

        ' Reset fatores para 1 (multiplicação) e 0 (adição e subtração).
        If radioFatorMulLINI.Checked = True Then
            ' The factor returns to its neutral value (1 for multiply, 0 for add or subtract) so a
            ' second click does not apply it again. This also runs when the loop failed partway.
            txtFatorMulLINI.Text = 1
        End If
        If radioFatorAdiLINI.Checked = True Then
            txtFatorMulLINI.Text = 0
        End If
        If radioFatorSubLINI.Checked = True Then
            txtFatorMulLINI.Text = 0
        End If
    End Sub

    ' Linearização: valores de saída - Altera linearização através de fator (multiplicação, adição e subtração).
    Private Sub cmdFatorMulLINO_Click(sender As Object, e As EventArgs) Handles cmdFatorMulLINO.Click
        Dim sngLinTotId As Single

        ' Verifica se fator de multiplicação (linearização saída) é numerico.
        If IsNumeric(txtFatorMulLINO.Text) = False Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulLINO.Text = 1
            Exit Sub
        End If

        Try
            ' Varre tabela de linearização na coluna de saída.
            For iNumPoint As Byte = 1 To dgViewLin.Rows.Count

                ' Coleta valor da tabela.
                sngLinTotId = dgViewLin.Rows.Item(iNumPoint - 1).Cells(2).Value

                ' Caso escolhidos, atribui aos valores da tabela os devidos fatores (subtração, adição ou multiplicação).
                If radioFatorMulLINO.Checked = True Then
                    dgViewLin.Rows.Item(iNumPoint - 1).Cells(2).Value = sngLinTotId * CDbl(txtFatorMulLINO.Text)
                End If
                ' The add and subtract steps on the output column check the input column
                ' (Cells(1)) for a positive value. An output is shifted only where its input point
                ' is above zero.
                If radioFatorAdiLINO.Checked = True And dgViewLin.Rows.Item(iNumPoint - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows.Item(iNumPoint - 1).Cells(2).Value = sngLinTotId + CDbl(txtFatorMulLINO.Text)
                End If
                If radioFatorSubLINO.Checked = True And dgViewLin.Rows.Item(iNumPoint - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows.Item(iNumPoint - 1).Cells(2).Value = sngLinTotId - CDbl(txtFatorMulLINO.Text)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Atualiza a tabela de linearização.
        dgViewLin.Update()

        ' Reset fatores para 1 (multiplicação) e 0 (adição e subtração).
        If radioFatorMulLINO.Checked = True Then
            txtFatorMulLINO.Text = 1
        End If
        If radioFatorAdiLINO.Checked = True Then
            txtFatorMulLINO.Text = 0
        End If
        If radioFatorSubLINO.Checked = True Then
            txtFatorMulLINO.Text = 0
        End If
    End Sub
#End Region ' ROTINAS FATOR

#Region " MODO TOTALIZADOR "
    ' Habilita modo totalizador.
    Private Sub optModoTotalizador_CheckedChanged(sender As Object, e As EventArgs) Handles optModoTotalizador.CheckedChanged
        ' Unchecked means counter mode, and both labels switch to counting wording.
        If optModoTotalizador.Checked Then
            lblTotAcumulada.Text = "Totalização Acumulada:"
            lblTotParcial.Text = "Totalização Parcial:"
        Else
            lblTotAcumulada.Text = "Contagem Acumulada:"
            lblTotParcial.Text = "Contagem Parcial:"
        End If
    End Sub
#End Region ' MODO TOTALIZADOR

End Class
