' Backs a device configuration form with three jobs: editing a linearization grid (dgViewLinRS),
' queuing device write commands, and showing status read back from the database. The grid's
' columns 1 and 2 hold input/output pairs. They are sorted by round-tripping the first N rows
' through a temporary DAO table RS_Temp in gdbTrab, or swapped one row at a time through the
' fdgvAuxLin snapshot. Command handlers run only when bit 0 of gintOnLineStatus is set. They look
' up a register offset by mnemonic in the "<equipment>_Modbus" table, build a byte string starting
' with gbytID, and append it to the shared gAsyncCmmdSend array. Firmware checks hide the
' retention option on older units.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

#Region "Declaração de Variáveis PRIVADAS do Form"
    ''' <summary>
    ''' Holds one grid row's input (column 1) and output (column 2) values as Single; the move-up
    ''' and move-down handlers read and write fdgvAuxLin entries through these two fields.
    ''' </summary>
    Public Structure LinAux
        Dim sintLinIn As Single
        Dim sintLinOut As Single
    End Structure
    'Vetor Dinamico para gerenciar a tabela de Pontos de rádio x Saidas

#End Region

#Region "Evento do menu bar - Tabela de pontos"
    'Evento de click no menu bar para ordenar os pontos de rádio da tabela de pontos
    'Data: 02/11/2010
    Private Sub MnuOrdenarCrescenteLINO_RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarCrescenteLINO_RS.Click, cmdOrdenarCrescenteLINO_RS.Click
        ' The 50 is always replaced by the InputBox result, whose suggested value is 15; with
        ' Option Strict Off the returned string converts implicitly, so Cancel (empty string) or
        ' non-numeric text throws and lands in the Catch.
        Dim intPF As Integer = 50 'Armazena o ponto final
        Dim tblDefWBT As DAO.TableDef 'Objeto TabaleDef para criação de uma tabela temporária
        Dim fldFieldDef As DAO.Field 'Obejto Field para atribuir um nome e um tipo ao campo criado da tabela
        Dim rst As DAO.Recordset 'Objeto Recordset para navegar pela tabela temporária
        Dim strSQL As String 'String do SQL para ordenar a tabela temporária

        'Pede ao usuário o ponto final
        Try
            intPF = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            ' Turns the 1-based count typed by the user into the last 0-based row index: typing 15
            ' gives 14, so rows 0 to 14 are sorted.
            intPF = intPF - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' Only the upper bound is checked; typing 0 gives -1, the fill loop adds no rows, and the
        ' grid is left unchanged.
        If intPF > dgViewLinRS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Application.UseWaitCursor = True
        'Cria uma tabela temporária
        ModSub_DeletaTabela(gdbTrab, "RS_Temp")

        ' The table is rebuilt on every sort, and appending a TableDef whose name already exists
        ' in gdbTrab raises an error.
        tblDefWBT = New DAO.TableDef
        tblDefWBT.Name = "RS_Temp"

        fldFieldDef = New DAO.Field
        fldFieldDef.Name = "LINI_RS"
        ' DAO type 3 with size 2 is the 2-byte integer field type, so both columns are stored as
        ' whole numbers in RS_Temp.
        fldFieldDef.Type = 3
        fldFieldDef.Size = 2
        tblDefWBT.Fields.Append(fldFieldDef)

        fldFieldDef = New DAO.Field
        fldFieldDef.Name = "LINOUT_RS"
        fldFieldDef.Type = 3
        fldFieldDef.Size = 2
        tblDefWBT.Fields.Append(fldFieldDef)


        ' Appending makes RS_Temp a real table in gdbTrab, which the following OpenRecordset calls
        ' need.
        gdbTrab.TableDefs.Append(tblDefWBT)
        'Preenche a tabela
        rst = gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Only columns 1 and 2 are copied; column 0 is never touched, so it stays in place while
        ' the value pairs move under it.
        For i = 0 To intPF
            rst.AddNew()
            rst.Fields("LINI_RS").Value = dgViewLinRS.Rows(i).Cells(1).Value
            rst.Fields("LINOUT_RS").Value = dgViewLinRS.Rows(i).Cells(2).Value
            rst.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        Next
        ' The fill recordset is closed before the sorted query is opened over the same table.
        rst.Close()

        'Listadenumero ordenados em ordem Crescente
        'Preenche a string do SQL
        strSQL = "SELECT * FROM RS_Temp ORDER BY LINOUT_RS ASC ;"
        'Abre a tabela temporária
        rst = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Navega entre os valores
        If rst.EOF <> True Then
            ' Writes the sorted rows back from row 0. Because RS_Temp holds exactly intPF+1 rows,
            ' rows after intPF keep their values. For example, outputs 30, 10, 20 with point 3
            ' come back as 10, 20, 30, and each input travels with its own output.
            Dim contador As Integer = 0
            'Atualiza os valores da tabela
            While Not rst.EOF
                dgViewLinRS.Rows(contador).Cells(1).Value = rst.Fields("LINI_RS").Value
                dgViewLinRS.Rows(contador).Cells(2).Value = rst.Fields("LINOUT_RS").Value
                rst.MoveNext()
                contador = contador + 1
            End While
        End If

        rst.Close()

        Application.UseWaitCursor = False
    End Sub

    'Evento de click no menu bar para ordenar os pontos de rádio da tabela de pontos
    'Data: 03/11/2010
    Private Sub MnuOrdenarDecrescenteLINO_RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarDecrescenteLINO_RS.Click, cmdOrdenarDecrescenteLINO_RS.Click
        ' Same flow as the ascending handler; only the ORDER BY direction differs, so changes to
        ' one usually belong in both.
        Dim intPF As Integer = 50 'Armazena o ponto final
        Dim tblDefWBT As DAO.TableDef 'Objeto TabaleDef para criação de uma tabela temporária
        Dim fldFieldDef As DAO.Field 'Obejto Field para atribuir um nome e um tipo ao campo criado da tabela
        Dim rst As DAO.Recordset 'Objeto Recordset para navegar pela tabela temporária
        Dim strSQL As String 'String do SQL para ordenar a tabela temporária

        'Pede ao usuário o ponto final
        Try
            intPF = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            intPF = intPF - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If intPF > dgViewLinRS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Application.UseWaitCursor = True
        'Cria uma tabela temporária
        ModSub_DeletaTabela(gdbTrab, "RS_Temp")

        tblDefWBT = New DAO.TableDef
        tblDefWBT.Name = "RS_Temp"

        fldFieldDef = New DAO.Field
        fldFieldDef.Name = "LINI_RS"
        fldFieldDef.Type = 3
        fldFieldDef.Size = 2
        tblDefWBT.Fields.Append(fldFieldDef)

        fldFieldDef = New DAO.Field
        fldFieldDef.Name = "LINOUT_RS"
        fldFieldDef.Type = 3
        fldFieldDef.Size = 2
        tblDefWBT.Fields.Append(fldFieldDef)


        gdbTrab.TableDefs.Append(tblDefWBT)
        'Preenche a tabela
        rst = gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        For i = 0 To intPF
            rst.AddNew()
            rst.Fields("LINI_RS").Value = dgViewLinRS.Rows(i).Cells(1).Value
            rst.Fields("LINOUT_RS").Value = dgViewLinRS.Rows(i).Cells(2).Value
            rst.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        Next
        rst.Close()

        'Listadenumero ordenados em ordem Decrescente
        'Preenche a string do SQL
        strSQL = "SELECT * FROM RS_Temp ORDER BY LINOUT_RS DESC ;"
        'Abre a tabela temporária
        rst = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Navega entre os valores
        If rst.EOF <> True Then
            Dim contador As Integer = 0
            'Atualiza os valores da tabela
            While Not rst.EOF
                dgViewLinRS.Rows(contador).Cells(1).Value = rst.Fields("LINI_RS").Value
                dgViewLinRS.Rows(contador).Cells(2).Value = rst.Fields("LINOUT_RS").Value
                rst.MoveNext()
                contador = contador + 1
            End While
        End If

        rst.Close()

        Application.UseWaitCursor = False
    End Sub

#End Region

#Region "Botões da Tabela de Linearização"

    ''' <summary>
    ''' Moves the current row's column 1 and 2 values up one row by swapping them with the row
    ''' above; column 0 stays put.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRS_MoveUPLine.Click
        ' CurrentCellAddress reports -1 when the grid has no current cell, which the check below
        ' treats as nothing to move.
        Dim CellIndexLIN As Integer = dgViewLinRS.CurrentCellAddress.Y
        Dim CellIndexCOL As Integer = dgViewLinRS.CurrentCellAddress.X

        If CellIndexLIN <> -1 Then dgViewLinRS.Rows(CellIndexLIN).Selected = True

        ' Row 0 has no row above it, so the handler stops there.
        If CellIndexLIN = 0 Or CellIndexLIN = -1 Then
            Exit Sub

        Else
            Application.UseWaitCursor = True

            Dim dgvAux As New DataGridView
            Dim i As Integer
            ' Snapshots every row first, because the swap overwrites the upper row before reading
            ' it. This needs fdgvAuxLin to have at least Rows.Count entries.
            For i = 0 To dgViewLinRS.Rows.Count - 1
                fdgvAuxLin(i).sintLinIn = dgViewLinRS.Rows(i).Cells(1).Value
                fdgvAuxLin(i).sintLinOut = dgViewLinRS.Rows(i).Cells(2).Value
            Next

            dgViewLinRS.Rows(CellIndexLIN - 1).Cells(1).Value = fdgvAuxLin(CellIndexLIN).sintLinIn
            dgViewLinRS.Rows(CellIndexLIN - 1).Cells(2).Value = fdgvAuxLin(CellIndexLIN).sintLinOut

            dgViewLinRS.Rows(CellIndexLIN).Cells(1).Value = fdgvAuxLin(CellIndexLIN - 1).sintLinIn
            dgViewLinRS.Rows(CellIndexLIN).Cells(2).Value = fdgvAuxLin(CellIndexLIN - 1).sintLinOut
            ' Moving the current cell onto the moved row means a repeated click reads the new
            ' position and keeps moving the same pair upward.
            dgViewLinRS.CurrentCell = dgViewLinRS.Rows(CellIndexLIN - 1).Cells(0)

            dgViewLinRS.Rows(CellIndexLIN - 1).Selected = True

            Application.UseWaitCursor = False

        End If
    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler: swaps the current row's column 1 and 2 values with the row
    ''' below and follows them with the selection.
    ''' </summary>
    Private Sub cmdRS_MoveDownLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRS_MoveDownLine.Click
        Dim CellIndexLIN As Integer = dgViewLinRS.CurrentCellAddress.Y
        Dim CellIndexCOL As Integer = dgViewLinRS.CurrentCellAddress.X

        If CellIndexLIN <> -1 Then dgViewLinRS.Rows(CellIndexLIN).Selected = True

        ' Row index 49 is the only lower stop checked, alongside the -1 no-current-cell case.
        If CellIndexLIN = 49 Or CellIndexLIN = -1 Then
            Exit Sub

        Else
            Application.UseWaitCursor = True

            Dim dgvAux As New DataGridView
            Dim i As Integer
            For i = 0 To dgViewLinRS.Rows.Count - 1
                fdgvAuxLin(i).sintLinIn = dgViewLinRS.Rows(i).Cells(1).Value
                fdgvAuxLin(i).sintLinOut = dgViewLinRS.Rows(i).Cells(2).Value
            Next

            dgViewLinRS.Rows(CellIndexLIN + 1).Cells(1).Value = fdgvAuxLin(CellIndexLIN).sintLinIn
            dgViewLinRS.Rows(CellIndexLIN + 1).Cells(2).Value = fdgvAuxLin(CellIndexLIN).sintLinOut

            dgViewLinRS.Rows(CellIndexLIN).Cells(1).Value = fdgvAuxLin(CellIndexLIN + 1).sintLinIn
            dgViewLinRS.Rows(CellIndexLIN).Cells(2).Value = fdgvAuxLin(CellIndexLIN + 1).sintLinOut
            dgViewLinRS.CurrentCell = dgViewLinRS.Rows(CellIndexLIN + 1).Cells(0)

            dgViewLinRS.Rows(CellIndexLIN + 1).Selected = True

            Application.UseWaitCursor = False

        End If
    End Sub

#End Region

    Private Sub optCtrlLinHabilita_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCtrlLinHabilita.CheckedChanged
    End Sub

    Private Sub optCtrlLinDesabi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCtrlLinDesabi.CheckedChanged
    End Sub

    ''' <summary>
    ''' Saves DA1, DA2 and DA4 through MDBFunInt_UpdateConfigWBT306. It then queues one command that
    ''' writes all four DA values, with DA3 always 0, starting at DA1's offset. The handler only
    ''' enqueues; it sends nothing itself.
    ''' </summary>
    Private Sub cmdSendCmdDAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdDAs.Click
        If (gintOnLineStatus And 1) <> 0 Then
            Dim lngSizeCmd As Long
            Dim strTransp As String = ""

            Dim sglDA1 As Single
            Dim sglDA2 As Single
            Dim sglDA3 As Single
            Dim sglDA4 As Single

            sglDA1 = CSng(nDUDA1.Value)
            If (sglDA1 < 0) Then
                ' Maps a negative value to its 16-bit two's-complement form: -1 becomes 65535 and
                ' -300 becomes 65236. The high and low bytes below then carry the sign correctly.
                sglDA1 = 65536 - (sglDA1 * -1)
            End If
            MDBFunInt_UpdateConfigWBT306("DA1", sglDA1)

            sglDA2 = CSng(nDUDA2.Value)
            If (sglDA2 < 0) Then
                sglDA2 = 65536 - (sglDA2 * -1)
            End If
            MDBFunInt_UpdateConfigWBT306("DA2", sglDA2)

            sglDA3 = 0

            sglDA4 = CSng(nDUDA4.Value)
            If (sglDA4 < 0) Then
                sglDA4 = 65536 - (sglDA4 * -1)
            End If

            MDBFunInt_UpdateConfigWBT306("DA4", sglDA4)

            Dim lngCurrentIndex As Long = 0

            Dim strTxBuffer As String = ""
            ' Grows the shared queue by one slot; Preserve keeps commands already waiting, and the
            ' new last slot is filled below.
            lngSizeCmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSizeCmd)

            ' Packs each value high byte first: 1000 gives Chr(3) & Chr(232), since 1000 \ 256 = 3
            ' and 1000 Mod 256 = 232. The result is 8 characters for 4 values.
            strTransp = Chr(sglDA1 \ 256) & Chr((sglDA1 Mod 256)) & _
                        Chr(sglDA2 \ 256) & Chr((sglDA2 Mod 256)) & _
                        Chr(sglDA3 \ 256) & Chr((sglDA3 Mod 256)) & _
                        Chr(sglDA4 \ 256) & Chr((sglDA4 Mod 256))


            Dim lngOffset As Integer
            ' A single frame starting at DA1's offset carries the four values in order. After the
            ' offset, the bytes 0 and 4 give the value count as a 2-byte number, and 8 gives the
            ' payload length.
            lngOffset = MDBFunInt_GetOffsetWBT306("DA1")
            strTxBuffer = Chr(gbytID) & Chr(&H10) & Chr(lngOffset \ 256) & Chr(lngOffset Mod 256) & Chr(&H0) & _
                            Chr(&H4) & Chr(&H8) & strTransp


            gAsyncCmmdSend(lngSizeCmd).Buffer = strTxBuffer
            gAsyncCmmdSend(lngSizeCmd).TimeOut = 1000
            gAsyncCmmdSend(lngSizeCmd).CommandIndex = 559 'Altera valores dos DAs

        End If

    End Sub

    Private Sub nDUDA1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nDUDA1_.ValueChanged

    End Sub

    ''' <summary>
    ''' Looks up the RSA offset for the current equipment and queues a frame of gbytID, &amp;H06,
    ''' offset high and low bytes, and the value 8 as two bytes.
    ''' </summary>
    Private Sub btnLiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiga.Click
        Dim lngSizeCmd As Long = 0
        Dim strTxBuffer As String = ""
        'liga saida 1
        If (gintOnLineStatus And 1) <> 0 Then
            Dim curGbytID As Integer = 0
            Dim strNomeEqui As String = ""
            Dim sqlMSSENSA As String = ""
            Call Sub_GetIDandNomeEqui(curGbytID, strNomeEqui)

            ' The equipment name from Sub_GetIDandNomeEqui picks the per-equipment table, so each
            ' equipment type keeps its own mnemonic-to-offset map.
            sqlMSSENSA = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = '" & "RSA" & "' ; "
            Dim rstMSSENSA As DAO.Recordset
            rstMSSENSA = gdbTrab.OpenRecordset(sqlMSSENSA, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim OffsetR As Integer = 0
            If (rstMSSENSA.EOF <> True) Then
                OffsetR = rstMSSENSA.Fields("Offset").Value
            Else
                rstMSSENSA.Close()
                ' When the mnemonic is missing, a message indexed by 233 plus the language offset
                ' is shown and nothing is queued.
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rstMSSENSA.Close()
            'Coloca comando na fila
            lngSizeCmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSizeCmd)
            'Parametros de comando.
            strTxBuffer = Chr(gbytID) & Chr(&H6) & Chr(OffsetR \ 256) & Chr(OffsetR Mod 256) & Chr(&H0) & Chr(&H8)

            gAsyncCmmdSend(lngSizeCmd).Buffer = strTxBuffer
            gAsyncCmmdSend(lngSizeCmd).TimeOut = 1000
            gAsyncCmmdSend(lngSizeCmd).CommandIndex = 154 ' Forçar RS

        End If
    End Sub
    ''' <summary>
    ''' Same lookup as btnLiga_Click, but writes the value 2 to the RSA offset and tags the entry
    ''' with command index 424.
    ''' </summary>
    Private Sub btnDesliga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesliga.Click
        Dim lngSizeCmd As Long = 0
        Dim strTxBuffer As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            Dim curGbytID As Integer = 0
            Dim strNomeEqui As String = ""
            Dim sqlMSSENSA As String = ""
            Call Sub_GetIDandNomeEqui(curGbytID, strNomeEqui)

            sqlMSSENSA = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = '" & "RSA" & "' ; "
            Dim rstMSSENSA As DAO.Recordset
            rstMSSENSA = gdbTrab.OpenRecordset(sqlMSSENSA, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim OffsetR As Integer = 0
            If (rstMSSENSA.EOF <> True) Then
                OffsetR = rstMSSENSA.Fields("Offset").Value
            Else
                rstMSSENSA.Close()
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rstMSSENSA.Close()
            'Coloca comando na fila
            lngSizeCmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSizeCmd)
            'Parametros de comando.
            strTxBuffer = Chr(gbytID) & Chr(&H6) & Chr(OffsetR \ 256) & Chr(OffsetR Mod 256) & Chr(&H0) & Chr(&H2)


            gAsyncCmmdSend(lngSizeCmd).Buffer = strTxBuffer
            gAsyncCmmdSend(lngSizeCmd).TimeOut = 1000
            gAsyncCmmdSend(lngSizeCmd).CommandIndex = 424

            'Grupo Host para definir qual é o comando que esta sendo usado para enviar o comando ao hardware
        End If  ''fim  parametro de plataforma sem fio 
    End Sub


    ''' <summary>
    ''' Returns True only when funbln_GetStatusAlarm succeeds, after showing its alarm number
    ''' through AtualizaStatus; any exception also yields False.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim intTimeStamp As Integer = 0
        Dim intNroStatusAlarm As Integer = 0
        Dim intNroStatusAlarmOPERASTR As Integer = 0
        Try
            If (funbln_GetStatusAlarm(intTimeStamp, intNroStatusAlarm, intNroStatusAlarmOPERASTR)) Then
                Call AtualizaStatus(intNroStatusAlarm)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Only equipment ID 34 shows timers. For it, the CA, INJT and DESCT values are copied into the
    ''' three text boxes; any other ID returns False without touching them.
    ''' </summary>
    Public Function funblnUpdateStatusTimer() As Boolean
        Dim intIDequi As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIDequi, strNomeEqui)
        If intIDequi = 34 Then
            Dim curTimeInterval As Double = 0
            Dim curTimerInjection As Integer = 0
            Dim curTimerUnfreeze As Integer = 0
            Try
                If (funbln_GetStatusTimer(curTimeInterval, curTimerInjection, curTimerUnfreeze)) Then
                    txtTempIntervalo.Text = curTimeInterval
                    txtTempInj.Text = curTimerInjection
                    txtTempDesc.Text = curTimerUnfreeze
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fills the three ByRef values from the Valor column of rows matching CA, INJT or DESCT. A
    ''' mnemonic with no row leaves its argument as passed in. False comes only from an empty result
    ''' or an exception.
    ''' </summary>
    Private Function funbln_GetStatusTimer(ByRef timerInterval As Double, ByRef timerInjection As Integer, ByRef timerUnfreeze As Integer) As Boolean
        Try

            Dim sql As String = ""
            Dim rst As DAO.Recordset
            Dim curGbytID As Integer = 0
            Dim strNomeEqui As String = ""

            Call Sub_GetIDandNomeEqui(curGbytID, strNomeEqui)

            sql = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = 'CA' or Mnemonico = 'INJT' or Mnemonico = 'DESCT' ; "
            rst = gdbTrab.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst.EOF <> True) Then
                While (rst.EOF <> True)
                    ' Option Compare Text makes these string cases match regardless of letter
                    ' case.
                    Select Case rst.Fields("Mnemonico").Value
                        Case "CA"
                            timerInterval = rst.Fields("Valor").Value
                        Case "INJT"
                            timerInjection = rst.Fields("Valor").Value
                        Case "DESCT"
                            timerUnfreeze = rst.Fields("Valor").Value
                    End Select
                    rst.MoveNext()
                End While
            Else
                rst.Close()
                Return False
            End If
            rst.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Tests bit value 2 of the status word: 3 sets OK text and color, while 5 sets the error text
    ''' and color.
    ''' </summary>
    Private Function AtualizaStatus(ByVal pintVlrSTR As Integer)
        If (pintVlrSTR And 2) = 2 Then
            Me.txtStatus.Text = GetStrings(639 + gintLanguage)
            Me.txtStatus.BackColor = DefColorOK
        Else
            Me.txtStatus.Text = GetStrings(640 + gintLanguage)
            Me.txtStatus.BackColor = DefColorError
        End If
    End Function

    Private Sub trbRetVal_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbRetVal.Scroll

        Me.lblRetVal.Text = Me.trbRetVal.Value.ToString + " %"
        ' Centers the percent label under the trackbar: with X 100, width 200 and label width 40,
        ' the label goes to 100 + 100 - 20 = 180, and 48 pixels below the trackbar's top.
        Dim setPOS_X As Integer = (Me.trbRetVal.Location.X + (Me.trbRetVal.Size.Width / 2)) - (Me.lblRetVal.Size.Width / 2)
        Dim setPOS_Y As Integer = Me.trbRetVal.Location.Y + 48
        Me.lblRetVal.Location = New Point(setPOS_X, setPOS_Y)

    End Sub

    ''' <summary>
    ''' Queues a frame of gbytID, &amp;H06, the SRET offset and the trackbar value as two bytes; a
    ''' value of 75 gives Chr(0) &amp; Chr(75).
    ''' </summary>
    Private Sub dwlSRET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dwlSRET.Click
        Dim lngSizeCmd As Long = 0
        Dim strTxBuffer As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            Dim curGbytID As Integer = 0
            Dim strNomeEqui As String = ""
            Dim sqlSRET As String = ""
            Dim intValueSRET As Integer = 0

            Call Sub_GetIDandNomeEqui(curGbytID, strNomeEqui)

            sqlSRET = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = '" & "SRET" & "' ; "
            Dim rstSRET As DAO.Recordset
            rstSRET = gdbTrab.OpenRecordset(sqlSRET, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim OffsetSRET As Integer = 0
            If (rstSRET.EOF <> True) Then
                OffsetSRET = rstSRET.Fields("Offset").Value
                intValueSRET = Me.trbRetVal.Value
            Else
                rstSRET.Close()
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rstSRET.Close()
            'Coloca comando na fila
            lngSizeCmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngSizeCmd)
            'Parametros de comando.
            strTxBuffer = Chr(gbytID) & Chr(&H6) & _
                            Chr(OffsetSRET \ 256) & Chr(OffsetSRET Mod 256) & _
                            Chr(intValueSRET \ 256) & Chr(intValueSRET Mod 256)

            gAsyncCmmdSend(lngSizeCmd).Buffer = strTxBuffer
            gAsyncCmmdSend(lngSizeCmd).TimeOut = 1000
            gAsyncCmmdSend(lngSizeCmd).CommandIndex = 424

            'Grupo Host para definir qual é o comando que esta sendo usado para enviar o comando ao hardware
        End If  ''fim  parametro de plataforma sem fio 

    End Sub

    ''' <summary>
    ''' Removes item index 6 from both variable combos and hides gbRetVal on older firmware. This
    ''' applies to equipment 34 below 1.1, so 1.0.x loses the option and 1.1.0 keeps it, and to
    ''' equipment 19 below 1.0.24, so 1.0.23 loses it.
    ''' </summary>
    Public Sub disableSRETDwl()
        Dim curGbytID As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(curGbytID, strNomeEqui)
        If curGbytID = 34 Then
            Dim MAJOR As Integer = 0
            Dim MINOR As Integer = 0
            Dim BUILD As Integer = 0

            FunGetFirmwareVersion(MAJOR, MINOR, BUILD)

            If MAJOR > 1 Or (MAJOR = 1 And MINOR >= 1) Then
                Exit Sub
            Else
                Try
                    ' Moves the selection to item 0 first, so neither combo is left pointing at
                    ' the item about to be removed.
                    If Me.cmbVarRetr1.SelectedIndex = 6 Then Me.cmbVarRetr1.SelectedIndex = 0
                    If Me.cmbVarRetr2.SelectedIndex = 6 Then Me.cmbVarRetr2.SelectedIndex = 0
                    ' If a list has no item at index 6, RemoveAt throws and the empty Catch ends
                    ' the block silently, skipping the steps after it.
                    Me.cmbVarRetr1.Items.RemoveAt(6)
                    Me.cmbVarRetr2.Items.RemoveAt(6)
                    Me.gbRetVal.Visible = False
                Catch ex As Exception

                End Try
            End If
        ElseIf curGbytID = 19 Then
            Dim MAJOR As Integer = 0
            Dim MINOR As Integer = 0
            Dim BUILD As Integer = 0

            FunGetFirmwareVersion(MAJOR, MINOR, BUILD)

            If MAJOR > 1 Or (MAJOR = 1 And MINOR > 0) Or (MAJOR = 1 And MINOR = 0 And BUILD >= 24) Then
                Exit Sub
            Else
                Try
                    If Me.cmbVarRetr1.SelectedIndex = 6 Then Me.cmbVarRetr1.SelectedIndex = 0
                    If Me.cmbVarRetr2.SelectedIndex = 6 Then Me.cmbVarRetr2.SelectedIndex = 0
                    Me.cmbVarRetr1.Items.RemoveAt(6)
                    Me.cmbVarRetr2.Items.RemoveAt(6)
                    Me.gbRetVal.Visible = False
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub cmbAutoManual_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutoManual.SelectedIndexChanged
        ' The on and off buttons are usable only while index 2 is chosen, so their commands can be
        ' queued only in that mode.
        If cmbAutoManual.SelectedIndex = 2 Then
            btnLiga.Enabled = True
            btnDesliga.Enabled = True
        Else
            btnLiga.Enabled = False
            btnDesliga.Enabled = False
        End If
    End Sub

End Class
