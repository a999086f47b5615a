' Fills the form's shared reading array fVecValorLeitura with current channel values, either by
' polling the equipment with a Modbus read-holding-registers request or by copying values stored
' in a per-equipment "_Modbus" table of the working database. Both bulk readers get the equipment
' ID and name from Mod_Comm.Sub_GetIDandNomeEqui, choose the register count from the ID, and write
' entries from index 1 upward, stamping each with the current time. The single-mnemonic lookup
' writes into the array's last element instead. Callers should read the array only after a True
' result.
Imports Nevron.Chart
Imports System.Math


Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Polls the equipment once, checks the reply, and decodes its registers as signed 16-bit
    ''' values with per-channel decimal scaling into fVecValorLeitura(1..N). It returns True only
    ''' after a full reply is decoded; every other path leaves the default False.
    ''' </summary>
    Public Function FunBool_GetData() As Boolean

        Dim intContaREG As Integer
        Dim intAux As Integer = 0
        Dim intTamTotalTrama As Integer
        Dim strTrama As String
        Dim strBufferEnvio As String
        Dim strID As String
        Dim intIDEqui As Integer
        Dim strNomeEqui As String = ""
        Dim intNrPar As Integer
        Dim bytCANAL As Integer


        strTrama = ""

        strBufferEnvio = ""

        strID = ""

        strBufferEnvio = vbNullString

        Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui) ' para intID_Equi e Equi

        intNrPar = 0

        ' IDs 1 and 6 read 10 registers and IDs 2 and 5 read 16; any other ID leaves 0, so the
        ' request asks for no registers.
        Select Case intIDEqui
            Case 1, 6
                intNrPar = 10
            Case 2, 5
                intNrPar = 16
        End Select


        ' Request layout: slave address, function 3, start address 0 as two zero bytes, then the
        ' register count as a zero high byte and intNrPar as the low byte.
        strBufferEnvio = Chr(Mod_Comm.gbytID) + Chr(3) + vbNullChar + vbNullChar + vbNullChar + Chr(intNrPar)
        ' The expected reply holds address, function, byte count, two bytes per register and two
        ' CRC bytes, so 10 registers give 5 + 20 = 25 bytes.
        intTamTotalTrama = 5 + (intNrPar * 2) ' Corrigido o Tamanho da Trama Modbus


        ' The loop runs once, for the single equipment channel 1.
        For bytCANAL = 1 To 1 ' Número de Equipamentos
            strTrama = vbNullString

            ' Envia Posição no Buffer e a protecção a Zero
            If Mod_Comm.MCO_FunboolEnvRecDado(bytCANAL, strBufferEnvio, strTrama, intTamTotalTrama, False, 0) = True Then

                ' Verificacao do CRC
                Mod_Comm.MCO_Sub_GeraCRC_TCP_Com(strTrama)

                ' A reply of two bytes or fewer, or one whose CRC does not match, falls through to
                ' the exit below and returns False.
                If Len(strTrama) > 2 Then
                    If Mod_Comm.MCO_funbool_ComparaCRC(strTrama) = True Then


                        ' Verifica a validade da resposta no que respeita a tamanho de dados em bytes
                        If Asc(Mid(strTrama, 2, 1)) = 3 And Asc(Mid(strTrama, 3, 1)) = (intNrPar * 2) Then
                            ' Verifica o ID

                            If Asc(Mid(strTrama, 2, 1)) <> 131 Then

                                ' The byte count was already checked to equal 2 × N. Data starts
                                ' at character 4 because Mid is 1-based and the reply begins with
                                ' address, function and count.
                                intNrPar = Asc(Mid(strTrama, 3, 1))
                                intAux = 4
                                For intContaREG = 1 To (intNrPar / 2) ' Faz copia para memoria
                                    ' Registers are big-endian, so bytes 0x01 0x2C give 300. If
                                    ' bit 15 is set, the value is then made negative: 0xFFFE =
                                    ' 65534 becomes -2.
                                    fVecValorLeitura(intContaREG).valor = (Asc(Mid(strTrama, intAux, 1)) * 256) + (Asc(Mid(strTrama, intAux + 1, 1)))
                                    fVecValorLeitura(intContaREG).datatime = Date.Now


                                    ' Trata os números Negativos
                                    If CLng(fVecValorLeitura(intContaREG).valor) And &H8000& Then
                                        ' Trata Numero unegativo
                                        fVecValorLeitura(intContaREG).valor = -1 * (65536 - fVecValorLeitura(intContaREG).valor)
                                    Else
                                        fVecValorLeitura(intContaREG).valor = (fVecValorLeitura(intContaREG).valor)
                                    End If


                                    intAux = intAux + 2 ' incrementa dois bytes
                                    ' Atribui numero de casas decimais

                                    Select Case Mod_DataBase.Mod_FunIntCanalDecimalCasas(intContaREG)
                                        ' The decimal setting for each channel comes from the
                                        ' database. With 1, a raw 1234 becomes 123.4; settings
                                        ' outside 0–3 leave the value unscaled.
                                        Case 0

                                        Case 1
                                            fVecValorLeitura(intContaREG).valor = fVecValorLeitura(intContaREG).valor / 10

                                        Case 2
                                            fVecValorLeitura(intContaREG).valor = fVecValorLeitura(intContaREG).valor / 100

                                        Case 3
                                            fVecValorLeitura(intContaREG).valor = fVecValorLeitura(intContaREG).valor / 1000

                                    End Select

                                Next intContaREG

                                ' Exit For skips the exit check below and reaches the wait-cursor
                                ' reset at the end.
                                FunBool_GetData = True
                                Exit For


                            Else
                                If Asc(Mid(strTrama, 2, 1)) = 131 Then
                                    System.Windows.Forms.Application.UseWaitCursor = False
                                    Exit Function
                                End If
                            End If
                        Else
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Exit Function
                        End If

                    End If
                End If
            Else
                ' A failed send or receive returns False.
                Exit Function
            End If
            ' This is reached only when the length or CRC check failed. bytCANAL is 1 here, so
            ' this always exits with False.
            If bytCANAL > 0 Then
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Function
            End If

        Next bytCANAL

        System.Windows.Forms.Application.UseWaitCursor = False


    End Function


    ''' <summary>
    ''' Loads the same channel layout from the database: the offset of the EAI1 row marks channel 1,
    ''' and the following N offsets fill indices 1..N.
    ''' </summary>
    Public Function FunBln_GetDataFromModbusTable() As Boolean

        Dim blRes As Boolean = False

        Dim intIndex As Integer = 0
        Dim intIDEqui As Integer

        Dim strNomeEqui As String = ""
        Dim strQuery As String = ""
        Dim rsTabModbus As DAO.Recordset
        Dim intNrPar As Integer = 0
        Dim intStartOffsetRead As Integer = 0

        Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui) ' para intID_Equi e Equi

        Select Case intIDEqui
            Case 1, 6
                intNrPar = 10
            Case 2, 5
                intNrPar = 16
        End Select

        intStartOffsetRead = 0

        ' If no EAI1 row exists, the start offset stays 0.
        strQuery = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'EAI1' ;"
        rsTabModbus = Mod_General.gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rsTabModbus.EOF = False Then
            rsTabModbus.MoveFirst()

            intStartOffsetRead = rsTabModbus.Fields("Offset").Value

        End If


        rsTabModbus.Close()

        ' With start 40 and 10 registers, offsets 40..49 are read in ascending order. The i-th row
        ' goes to index i, so a missing offset shifts later rows down one slot and leaves the last
        ' entries unchanged.
        strQuery = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Offset >= " & intStartOffsetRead & " AND Offset <= " & intStartOffsetRead + intNrPar - 1 & " ORDER BY Offset ASC ;"
        rsTabModbus = Mod_General.gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rsTabModbus.EOF = False Then
            Do Until rsTabModbus.EOF
                intIndex = intIndex + 1

                fVecValorLeitura(intIndex).valor = rsTabModbus.Fields("Valor").Value
                fVecValorLeitura(intIndex).datatime = Date.Now

                rsTabModbus.MoveNext()
            Loop

            ' True when at least one row was copied.
            blRes = True
        Else
            blRes = False
        End If

        rsTabModbus.Close()

        Return blRes

    End Function

    ''' <summary>
    ''' Looks up one register by mnemonic and stores its value in the last element of
    ''' fVecValorLeitura, returning True only if a row matched.
    ''' </summary>
    Public Function FunBln_GetEachDataFromModbusTable(ByVal pstrReg As String) As Boolean

        Dim blRes As Boolean = False

        Dim intIDEqui As Integer
        Dim strNomeEqui As String = ""
        Dim strQuery As String = ""
        Dim rsTabModbus As DAO.Recordset

        Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui) ' para intID_Equi e Equi


        ' Doubling single quotes keeps a mnemonic that contains an apostrophe from ending the SQL
        ' string literal early.
        strQuery = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = '" & Replace(pstrReg, "'", "''") & "' ;"
        rsTabModbus = Mod_General.gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rsTabModbus.EOF = False Then
            ' Only the first matching row is used.
            fVecValorLeitura(fVecValorLeitura.Length - 1).valor = rsTabModbus.Fields("Valor").Value
            fVecValorLeitura(fVecValorLeitura.Length - 1).datatime = Date.Now
        Else
            blRes = False
            rsTabModbus.Close()
            ' The recordset is closed here because the jump skips the Close below.
            GoTo Leave
        End If

        rsTabModbus.Close()

        blRes = True

Leave:

        Return blRes

    End Function

    Private Sub tmrTrendWUI211_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrendWUI211.Tick


    End Sub

End Class
