' Reads the whole Modbus register table of the selected WMB101 device into the local database. It
' sets up a serial or Ethernet link, counts the rows of the equipment's _Modbus table, then reads
' them in fixed-size chunks with Modbus function 3 requests, retrying each chunk up to
' gbytNumRetrans extra times. Each valid reply is written back, row by row in Offset order, into
' the Valor field, and the PDCI and PDCO values are kept aside and passed to
' Mod_Funbool_UpdateUploadWMB101 at the end. Most error paths jump to FINAL, so the return value
' is set in one place.
Imports System.IO.Ports
Imports System.Net.Sockets
Imports Garravel.Mod_General

Partial Module Mod_Comm


    Public Function FunBlnUploadConfigWMB101() As Boolean

       ' Stays False on every error path and becomes True only after all chunks and the PDCI/PDCO
       ' update succeed.
       Dim blnResultado As Boolean
       Dim blnPortaOcupada As Boolean
       Dim intTotalNumBytes As Integer
       Dim intQuoc As Integer
       Dim intRemainder As Integer
       Dim intNumBytePacote As Integer
       Dim intMSBAddr As Integer
       Dim intLSBAddr As Integer
       Dim intMSBNumBytes As Integer
       Dim intLSBNumBytes As Integer
       Dim intIndPosPedido As Integer
       Dim intIndPosRetorno As Integer
       Dim intIndex As Integer
       Dim intIndex2 As Integer
       Dim intIndex3 As Integer
       Dim intContPoll As Integer
       Dim intValorPDCI As Integer
       Dim intValorPDCO As Integer

       Dim strBufferIn As String
       Dim strBufferOut As String
       Dim strSQLQuery As String

       Dim rdoRS As DAO.Recordset

       Dim varRegisterValue As Integer

       blnResultado = False
       gblnUpload = True

       ' The parity setting becomes a "parity,data bits,stop bits" string, which is used only when
       ' a serial connection is chosen below.
       If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
          gstrConfigPorta = "E,8,1"
       ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
          gstrConfigPorta = "O,8,1"
       Else
          gstrConfigPorta = "N,8,1" 'Não definido
       End If

       blnPortaOcupada = False

       'Checa se esta usando alguma outra porta inclusive Ethernet. Caso sim, não deixa configurar.
       strBufferIn = vbNullString
       ' Both arguments are filled by reference: the flag says whether another port, Ethernet
       ' included, is in use, and strBufferIn receives the message to show.
       MCO_SubChecaPortaCom(blnPortaOcupada, strBufferIn)
       If blnPortaOcupada Then

          MsgBox(strBufferIn, MsgBoxStyle.Critical, gcstPrgExcp)
          Application.UseWaitCursor = False
          gblnIsCommPolling.IsCommPoll = False
          GoTo FINAL
       End If

       ' Connect the COM port
       If gbytTipoConexao < 2 Then
         ' Values below 2 select a serial port opened with baud rate, parity string and port
         ' number. A value of 2 opens the Ethernet link, and any other value opens neither.
         MCO_AjustaPorta(gstrBaudRate,
             gstrConfigPorta, CShort(Val(gstrNumPortaCom)))


         ' Exit Function skips FINAL, so the function returns its default False.
         If gblnErrorPortNumber Then
             gblnIsCommPolling.IsCommPoll = False
             Exit Function
         End If
       ElseIf gbytTipoConexao = 2 Then
           sub_ConnectEneth()
       End If
       Application.UseWaitCursor = True
       Call frmPrgBar.Show()

       If MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
          frmWMB101_ConfigR.Close()
       End If

       Call sub_EnableImg(True)

       frmPrgBar.Show()
       frmPrgBar.imgRXOff.BringToFront()
       frmMain.sbStatusBar_Panel3.Visible = True

       Dim lngEquiID As Integer = 0
       Dim strNomeEqui As String = ""
       Call Sub_GetIDandNomeEqui(lngEquiID, strNomeEqui)
       ' Removing "]" keeps the equipment name from closing the bracketed table name early.
       strSQLQuery = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus]" & " ; "
       rdoRS = gdbTrab.OpenRecordset(strSQLQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

       intTotalNumBytes = 0
       If Not (rdoRS.EOF) Then
          rdoRS.MoveFirst()
          ' MoveLast makes the DAO dynaset RecordCount cover all rows. Each row is one register,
          ' despite the variable name.
          rdoRS.MoveLast(0)
          intTotalNumBytes = rdoRS.RecordCount
          rdoRS.MoveFirst()
       End If
       rdoRS.Close()
       strBufferOut = vbNullString

       ' With 25 rows and a chunk constant of 10, intQuoc is 3 and intRemainder is 5. The progress
       ' bar maximum is taken from this count, before the adjustment below.
       intQuoc = intTotalNumBytes \ gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 + 1
       intRemainder = intTotalNumBytes Mod gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13

       Call sub_SettingPartProg(2, intQuoc)

       frmMain.sbStatusBar_Panel3.Minimum = 0
       frmMain.sbStatusBar_Panel3.Maximum = intQuoc
       frmPrgBar.lblStatus.Text = Mod_General.GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C5 + gintLanguage)

       ' An exact multiple would otherwise add an empty last chunk. For example, 20 rows with a
       ' chunk of 10 gives 3 and 0, which becomes 2 and 10. With zero rows, 1 and 0 are kept, and
       ' one request for zero registers is sent.
       If intRemainder = 0 And intQuoc <> 1 Then
          intQuoc -= 1
          intRemainder = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
       End If

       For intIndex = 1 To intQuoc
          If intIndex <= intQuoc - 1 Then
             ' The chunk's first register is (index-1)*chunk, split into high and low address
             ' parts by division and remainder with gcstOLWUC401_Meter. The count's high part is
             ' always 0.
             intMSBAddr = ((intIndex - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
             intLSBAddr = ((intIndex - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
             intMSBNumBytes = 0
             intLSBNumBytes = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
             ' Request frame: device ID, function 3 (read holding registers), start address
             ' high/low, register count high/low.
             strBufferOut = Chr(gbytID) & Chr(3) & Chr(intMSBAddr) & Chr(intLSBAddr) & Chr(intMSBNumBytes) & Chr(intLSBNumBytes)
          Else
             ' The last chunk asks for only intRemainder registers.
             If intQuoc = 1 And intRemainder <> 0 Then
                intMSBAddr = ((intIndex - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                intLSBAddr = ((intIndex - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
             Else
                intMSBAddr = ((intIndex - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                intLSBAddr = ((intIndex - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
             End If
             intMSBNumBytes = 0
             intLSBNumBytes = intRemainder
             strBufferOut = Chr(gbytID) & Chr(3) & Chr(intMSBAddr) & Chr(intLSBAddr) & Chr(intMSBNumBytes) & Chr(intLSBNumBytes)
          End If
          ' The expected reply is two bytes per register plus five bytes for ID, function, byte
          ' count and two CRC bytes. For example, 10 registers gives 25.
          intNumBytePacote = (intMSBNumBytes * gcstOLWUC401_Meter + intLSBNumBytes) * 2 + 5
          intContPoll += 1
          Call sub_UpdatePrgBar(intContPoll, False)
          frmMain.sbStatusBar_Panel3.Value = intContPoll

          ' Runs gbytNumRetrans+1 attempts. A parsed reply leaves the loop through Exit For, while
          ' a failed send aborts the whole upload without retrying.
          For intIndex3 = 1 To gbytNumRetrans + 1
             strBufferIn = vbNullString
             'Coloca imagem de transmissão.
             sub_RxTxImg(False)

             If Not (MCO_FunboolEnvRecDado(CByte(intIndex3), strBufferOut, strBufferIn, CShort(intNumBytePacote), False, gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)) Then
                MsgBox(Mod_General.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, Mod_General.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C16 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                GoTo FINAL
             End If

             MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

             ' Replies of two bytes or less skip parsing and fall through to the retry check
             ' below.
             If (Len(strBufferIn) > 2) Then
                If MCO_funbool_ComparaCRC(strBufferIn) Then
                   ' A second byte equal to this constant is treated as an error reply, and its
                   ' third byte is shown to the user as the code.
                   If Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then
                      MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & ControlChars.Lf & ControlChars.Cr & "Upload de configuração cancelado!", MsgBoxStyle.Critical, Nothing)
                      frmPrgBar.Close()
                      Application.UseWaitCursor = False
                      frmMain.sbStatusBar_Panel3.Visible = False
                      Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                      Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                      GoTo FINAL
                   Else
                      intIndPosPedido = (intIndex - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                      ' The third byte is the data byte count, and the register data starts at the
                      ' fourth character. For example, a chunk starting at offset 20 with 20 data
                      ' bytes selects Offsets 20 to 29.
                      intNumBytePacote = Asc(Mid(strBufferIn, 3, 1))
                      strBufferIn = Mid(strBufferIn, 4, intNumBytePacote)
                      intIndPosRetorno = CInt((intIndPosPedido + intNumBytePacote / 2 - 1))
                      strSQLQuery = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus]" & " WHERE Offset >= " & intIndPosPedido & " AND Offset <= " & intIndPosRetorno & " ORDER BY Offset ASC ;"
                      rdoRS = gdbTrab.OpenRecordset(strSQLQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                      If Not (rdoRS.EOF) Then
                         intIndex2 = 1
                         ' Each row consumes the next two data bytes as
                         ' first*gcstOLWUC401_Meter+second. This relies on exactly one row per
                         ' Offset, because a missing or duplicate Offset would shift every later
                         ' value.
                         Do While Not rdoRS.EOF
                            rdoRS.Edit()
                            ' PDCI and PDCO keep the last value read. They remain 0 if no such row
                            ' is read.
                            If StrComp(CStr(rdoRS.Fields("Mnemonico").Value), "PDCI", CompareMethod.Text) = 0 Then
                               intValorPDCI = Asc(Mid(strBufferIn, intIndex2, 1)) * gcstOLWUC401_Meter + Asc(Mid(strBufferIn, intIndex2 + 1, 1))
                            End If

                            If StrComp(CStr(rdoRS.Fields("Mnemonico").Value), "PDCO", CompareMethod.Text) = 0 Then
                               intValorPDCO = Asc(Mid(strBufferIn, intIndex2, 1)) * gcstOLWUC401_Meter + Asc(Mid(strBufferIn, intIndex2 + 1, 1))
                            End If

                            varRegisterValue = Asc(Mid(strBufferIn, intIndex2, 1)) * gcstOLWUC401_Meter + Asc(Mid(strBufferIn, intIndex2 + 1, 1))

                            rdoRS.Fields("Valor").Value = varRegisterValue
                            intIndex2 = intIndex2 + 2
                            rdoRS.Update(1, False)
                            rdoRS.MoveNext()
                         Loop
                      End If
                      rdoRS.Close()
                      ' This leaves only the retry loop, and the next chunk follows.
                      Exit For
                   End If
                Else
                   ' A CRC mismatch aborts at once instead of retrying.
                   MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage) & ControlChars.Lf & ControlChars.Cr & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C6 + gintLanguage), MsgBoxStyle.Critical, Nothing)
                   frmPrgBar.Close()
                   Application.UseWaitCursor = False
                   frmMain.sbStatusBar_Panel3.Visible = False
                   Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                   Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                   GoTo FINAL
                End If
             End If

             ' Reached only when the reply was too short to parse. On the final attempt the upload
             ' is cancelled.
             If intIndex3 > gbytNumRetrans Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage) & ControlChars.Lf & ControlChars.Cr & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C6 + gintLanguage), MsgBoxStyle.Critical, Nothing)
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                GoTo FINAL
             End If
          Next intIndex3
       Next intIndex

       ' A failure to store PDCI/PDCO is reported and the function returns False.
       If Mod_Funbool_UpdateUploadWMB101(intValorPDCI, intValorPDCO) = False Then
          MsgBox((Mod_General.GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage)), MsgBoxStyle.Critical, Nothing)
          frmMain.sbStatusBar_Panel3.Visible = False
          frmPrgBar.Close()
          Application.UseWaitCursor = False
          GoTo FINAL
       End If

       'Coloca Offline.
       frmMain.stBarLblOnOff.Text = "Offline"

       ' The success path closes the progress form and status bar that the error paths also close.
       frmPrgBar.Close()
       Application.UseWaitCursor = False
       frmMain.sbStatusBar_Panel3.Visible = False

       blnResultado = True

FINAL:
       ' Every GoTo FINAL arrives here with blnResultado still False.
       FunBlnUploadConfigWMB101 = blnResultado

    End Function

End Module
