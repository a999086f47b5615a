' Fills fVecValorLeitura with current channel readings, either by polling the device over Modbus
' or by reading rows from the equipment's "_Modbus" table in the DAO database gdbTrab. Each path
' first calls Sub_GetIDandNomeEqui for the equipment type and name. Equipment types 1 and 6 map to
' 10 registers, and types 2 and 5 map to 16. Bulk readings go into the array from index 1 upward,
' stamped with the time they were read. The single-mnemonic lookup writes only the last element.
Imports Garravel.Mod_General
Imports Garravel.Mod_Comm
Imports Garravel.Mod_DataBase
Imports DAO
Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Polls the device for its holding registers and decodes each 16-bit word into a scaled
    ''' channel reading. It returns True only when a reply passes the checks and has been decoded.
    ''' </summary>
    Public Function FunBool_GetData() As Boolean
        Dim bresult As Boolean = False
        Dim iContByte As Integer = 0
        Dim iDadosEnviar As Integer = 0
        Dim iContadorDados As Integer = 0
        Dim iContCanal As Integer = 0
        Dim strRx As String = String.Empty
        Dim strTx As String = String.Empty
        Dim strMnemonic As String = String.Empty

        strTx = Nothing
        Dim bytIDEquipType As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(bytIDEquipType, strNomeEqui)
        Dim iQtdDadosEnviar As Integer = 0
        Select Case bytIDEquipType
            Case 1, 6
                iQtdDadosEnviar = 10
            Case 2, 5
                iQtdDadosEnviar = 16
        End Select

        ' The request is address gbytID, function 3 (read holding registers), start address 0 and
        ' register count. For an equipment type outside 1, 2, 5 and 6 the count stays 0.
        strTx = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(iQtdDadosEnviar)
        ' The expected reply is address, function, byte count, two bytes per register and two CRC
        ' bytes, so 10 registers give 5 + 20 = 25 bytes.
        Dim iTamEnviar As Integer = 5 + iQtdDadosEnviar * 2

        iContByte = 1
        ' The loop makes a single attempt. The check after the reply jumps out on the first pass
        ' unless decoding has already exited with success.
        Do While iContByte <= 1
            strRx = Nothing
            If MCO_FunboolEnvRecDado(CByte(iContByte), strTx, strRx, CShort(iTamEnviar), False, 0) Then
                Call MCO_Sub_GeraCRC_TCP_Com(strRx)
                If Len(strRx) > 2 Then
                    If MCO_funbool_ComparaCRC(strRx) Then
                        ' The reply must echo function 3 and a byte count of twice the requested
                        ' registers, for example 20 for 10 registers.
                        If Asc(Mid(strRx, 2, 1)) = 3 And Asc(Mid(strRx, 3, 1)) = iQtdDadosEnviar * 2 Then
                            If Asc(Mid(strRx, 2, 1)) <> &H83 Then
                                iDadosEnviar = Asc(Mid(strRx, 3, 1))
                                iContadorDados = 4
                                For iContCanal = 1 To iDadosEnviar / 2
                                    ' Data starts at the fourth byte, high byte first, so bytes
                                    ' 0x04 and 0xD2 give 1234.
                                    fVecValorLeitura(iContCanal).valor = Asc(Mid(strRx, iContadorDados, 1)) * 256 + Asc(Mid(strRx, iContadorDados + 1, 1))
                                    fVecValorLeitura(iContCanal).datatime = Date.Now
                                    ' A set top bit marks a negative two's-complement value, so
                                    ' 65534 becomes -(65536 - 65534) = -2.
                                    If (fVecValorLeitura(iContCanal).valor And &H8000) <> 0 Then
                                        fVecValorLeitura(iContCanal).valor = (-1.0! * (65536.0! - fVecValorLeitura(iContCanal).valor))
                                    Else
                                        fVecValorLeitura(iContCanal).valor = fVecValorLeitura(iContCanal).valor
                                    End If
                                    iContadorDados = iContadorDados + 2
                                    ' Each channel's decimal places divide the raw value, so 1234
                                    ' with one decimal place becomes 123.4. Zero or any other
                                    ' count leaves it unscaled.
                                    Select Case Mod_FunIntCanalDecimalCasas(iContCanal)
                                        Case 0
                                        Case 1
                                            fVecValorLeitura(iContCanal).valor = fVecValorLeitura(iContCanal).valor / 10
                                        Case 2
                                            fVecValorLeitura(iContCanal).valor = fVecValorLeitura(iContCanal).valor / 100
                                        Case 3
                                            fVecValorLeitura(iContCanal).valor = fVecValorLeitura(iContCanal).valor / 1000
                                    End Select

                                Next iContCanal
                                bresult = True
                                Exit Do
                            Else
                                If Asc(Mid(strRx, 2, 1)) = &H83 Then
                                    Application.UseWaitCursor = False
                                    GoTo LBL_ER
                                End If
                            End If
                        Else
                            Application.UseWaitCursor = False
                            GoTo LBL_ER
                        End If
                    End If
                End If
            Else
                GoTo LBL_ER
            End If
            ' Reaching here means the reply was too short or failed the CRC comparison, so the
            ' function returns False.
            If iContByte >= 1 Then
                Application.UseWaitCursor = False
                GoTo LBL_ER
            End If
            iContByte = iContByte + 1
        Loop
        Application.UseWaitCursor = False
LBL_ER:
        Return bresult
    End Function

    ''' <summary>
    ''' Reads the offset of mnemonic EAI1, then copies the Valor of the following register rows, in
    ''' offset order, into the array from index 1. It returns False when no row falls in that range.
    ''' </summary>
    Public Function FunBln_GetDataFromModbusTable() As Boolean
        Dim blnGet As Boolean = False
        Dim mlngI As Integer
        Dim mint_reg As Integer
        Dim mint_id_equipType As Integer
        Dim strEquip As String = ""
        Dim strSQL As String
        Dim mReg_init As Integer

        Call Sub_GetIDandNomeEqui(mint_id_equipType, strEquip)
        mint_reg = 0
        Select Case mint_id_equipType
            Case 1, 6
                mint_reg = 10
            Case 2, 5
                mint_reg = 16
        End Select
        mReg_init = 0
        ' If EAI1 is absent the range starts at offset 0.
        strSQL = "SELECT * FROM [" & strEquip & "_Modbus] WHERE Mnemonico = 'EAI1' ;"
        Dim rstModbus As Recordset
        rstModbus = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
        If Not rstModbus.EOF Then
            rstModbus.MoveFirst()
            mReg_init = CInt(rstModbus.Fields("Offset").Value)
        End If
        rstModbus.Close()

        ' With EAI1 at offset 40 and 16 registers, rows with offsets 40 to 55 are selected.
        strSQL = "SELECT * FROM [" & strEquip & "_Modbus] WHERE Offset >= " & mReg_init & " AND Offset <= " & (mReg_init + mint_reg - 1) & " ORDER BY Offset ASC ;"
        rstModbus = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
        If Not rstModbus.EOF Then
            Do Until rstModbus.EOF
                ' mlngI starts at 0, so the first row lands in index 1, matching the channel
                ' numbering of the device poll.
                mlngI = mlngI + 1
                fVecValorLeitura(mlngI).valor = CSng(rstModbus.Fields("Valor").Value)
                fVecValorLeitura(mlngI).datatime = Date.Now
                rstModbus.MoveNext()
            Loop
            blnGet = True
        Else
            blnGet = False
        End If
        rstModbus.Close()
        Return blnGet
    End Function

    ''' <summary>
    ''' Looks up a single register by mnemonic and stores its value in the last array element. It
    ''' returns False when no row matches.
    ''' </summary>
    Public Function FunBln_GetEachDataFromModbusTable(ByVal pstrReg As String) As Boolean
        Dim mblnGet As Boolean = False
        Dim mint_id_equipType As Integer
        Dim strEquip As String = ""
        Dim strSQL As String
        Dim mReg_init As Integer

        Call Sub_GetIDandNomeEqui(mint_id_equipType, strEquip)
        mReg_init = 0

        ' Doubling single quotes keeps a mnemonic containing a quote inside the SQL string
        ' literal.
        strSQL = "SELECT * FROM [" & strEquip & "_Modbus] WHERE Mnemonico = '" & Replace(pstrReg, "'", "''") & "' ;"
        Dim rstModbus As Recordset
        rstModbus = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
        If Not rstModbus.EOF Then
            fVecValorLeitura(fVecValorLeitura.Length - 1).valor = CSng(rstModbus.Fields("Valor").Value)
            fVecValorLeitura(fVecValorLeitura.Length - 1).datatime = Date.Now
        Else
            mblnGet = False
            rstModbus.Close()
            GoTo Bal
        End If
        rstModbus.Close()
        mblnGet = True
Bal:
        Return mblnGet
    End Function

    ''' <summary>
    ''' The timer tick performs no work.
    ''' </summary>
    Private Sub tmrTrendWUI211_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrendWUI211.Tick
    End Sub
End Class
