' Runs request and reply exchanges with an instrument using Modbus-style frames: a caller-built
' write, single-register and multi-register reads, and a configuration download. Each method
' builds a frame from gbytID, a function byte and values split into high and low parts with
' gcstOLWUC401_Meter. It passes the frame to MCO_FunboolEnvRecDado once per attempt, then runs the
' reply through MCO_Sub_GeraCRC_TCP_Com and MCO_funbool_ComparaCRC. A reply is treated as a
' rejection when its second byte matches a reject value. Shared state includes the retry count,
' connection type, language index, the progress form, the status bar panel and the cyclic-read
' flags; the download clears those flags on failure.
Imports System.Threading

Partial Module Mod_Comm

' ========================================================
' Tipo da conexao:             0 - Serial
'                              1 - Ethernet Modbus TCP/IP
' Declaracao de Variaveis Globais para dialogo com porta serial
' ========================================================
' ========================================================
' ID no caso de Ethernet
' ========================================================
' ========================================================
' Numero de vezes que uma mensagem deve ser retransmitida
' ========================================================
' ========================================================
' Verificacao se encontra-se dialogando com um instrumento
' ========================================================
' ========================================================
' Verificacao se encontra-se dentro de uma leitura cíclica
' ========================================================
' ========================================================
' Constantes de comandos que serao enviados para o instrumento
' ========================================================

  Public Function FunBlnSendGenericCmd10(ByVal pstrBuffer As String, _
                                         Optional ByRef pintBufferIn As Integer = 0) As Boolean
  ' ========================================================
  ' this function send a comand based on parameter as output.
  ' ========================================================
    Dim intCount As Integer = 0
    ' Sends the caller's complete frame pstrBuffer unchanged, without adding gbytID. It returns
    ' True only when a reply passes the CRC check and is not a rejection, and it then places the
    ' reply's two-byte value in pintBufferIn.
    Dim strBuffer As String = ""
    Dim lngCount As Long
    Dim intRetries As Short

    ' Setting 0 or 1 on the Boolean result converts to False or True. Every early Exit Function
    ' and the error handler leave the result False.
    FunBlnSendGenericCmd10 = 0
    On Error GoTo FunBlnSendGenericCmd10_Error
    Application.UseWaitCursor = True
    
    Call frmPrgBar.Show()
    Call sub_EnableImg(True)
    Call frmPrgBar.imgRXOff.BringToFront()
    ' ================================================================
    ' Status bar  step
    Call sub_SettingPartProg(1, 1)
    ' ================================================================
    ' Iniatialize status bar
    frmMain.sbStatusBar_Panel3.Minimum = 0
    ' With a range of 0 to 1 and the value set to 1 before the first send, the bar is a single
    ' step that shows full as soon as the exchange begins.
    frmMain.sbStatusBar_Panel3.Maximum = 1
    frmMain.sbStatusBar_Panel3.Visible = True
    lngCount = 0
    Call sub_RxTxImg(False)
    lngCount = lngCount + 1
    Call sub_UpdatePrgBar(lngCount, False)
    frmMain.sbStatusBar_Panel3.Value = lngCount
    intRetries = 8
    strBuffer = ""
    ' Attempts run from 1 to gbytNumRetrans + 1, so gbytNumRetrans = 2 gives three attempts. A
    ' send failure, a CRC mismatch or a rejection ends the function at once. Only a reply of two
    ' characters or fewer leads to another attempt.
    For intCount = 1 To gbytNumRetrans + 1
      ' The attempt number is passed along with the frame, and strBuffer is read afterwards as the
      ' reply. The last argument here is 5000; the other methods pass constants or 0.
      If MCO_FunboolEnvRecDado(intCount, pstrBuffer, strBuffer, intRetries, False, 5000) = False Then
        
        Call frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
        Exit Function
        
      End If
      ' DoEvents lets the progress form repaint between attempts. It runs only for connection
      ' types below 2.
      If (gbytTipoConexao < 2) Then
        Application.DoEvents()
      End If
      Call MCO_Sub_GeraCRC_TCP_Com(strBuffer)
      ' A reply of two characters or fewer skips every check and falls through to the last-attempt
      ' test, which means it is retried.
      If Len(strBuffer) > 2 Then
        If MCO_funbool_ComparaCRC(strBuffer) = True Then
          ' The second byte is the reply's function byte. A match with the constant counts as a
          ' rejection and returns False without a message, unlike a CRC failure, which shows one.
          If ((Asc(Mid(strBuffer, 2, 1))) <> gcstAsyncOLSendCalibX210CorrPT100_800_C9) Then
            ' Bytes 5 and 6 of the reply, high byte first, are combined into one value. 0 and 5
            ' gives 5.
            pintBufferIn = (Asc(Mid(strBuffer, 5, 1)) * gcstOLWUC401_Meter) + (Asc(Mid(strBuffer, 6, 1)))
            ' Exit For skips the last-attempt test and goes straight to the success path below.
            Exit For
          ElseIf (Asc(Mid(strBuffer, 2, 1))) = gcstAsyncOLSendCalibX210CorrPT100_800_C9 Then
            Application.UseWaitCursor = False
            Call frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
          End If
        Else
          MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage), MsgBoxStyle.Information)
          Application.UseWaitCursor = False
          Call frmPrgBar.Close()
          frmMain.sbStatusBar_Panel3.Visible = False
          Exit Function
        End If
      End If
      ' This is true only on the extra final pass (intCount = gbytNumRetrans + 1), and only when
      ' that reply was too short to check.
      If intCount > gbytNumRetrans Then
        MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)
        Application.UseWaitCursor = False
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Exit Function
      End If
    Next
    Call frmPrgBar.Close()
    frmMain.sbStatusBar_Panel3.Visible = False
    FunBlnSendGenericCmd10 = 1
    Application.UseWaitCursor = False
    Exit Function
' Any runtime error lands here and returns False without a message. For example, a reply of three
' to five characters that passes the CRC check makes Mid return "", and Asc of an empty string
' raises.
FunBlnSendGenericCmd10_Error:
    
    Call frmPrgBar.Close()
    frmMain.sbStatusBar_Panel3.Visible = False
    Application.UseWaitCursor = False
  End Function

  ''' <summary>
  ''' Reads one register at pintOffset and returns its value in pintBufferIn. pintOffset is a String
  ''' but is used with \ and Mod, so it is converted implicitly; non-numeric text raises and ends in
  ''' the handler with False. This method overloads the Integer version below by its parameter
  ''' types.
  ''' </summary>
  Public Function FunBlnSendGenericCmd03(ByVal pintOffset As String, _
                                         Optional ByRef pintBufferIn As Integer = 0) As Boolean
  ' ========================================================
  ' this function send a comand based on parameter as output.
  ' ========================================================
    Dim intCount As Integer = 0
    Dim strBuffer As String = ""
    Dim strCmdLine1 As String = ""
   
    Dim lngCount As Long
    Dim intRetries As Short
    FunBlnSendGenericCmd03 = 0
    On Error GoTo FunBlnSendGenericCmd03_Error
    Application.UseWaitCursor = True
    ' Frame layout: gbytID, function 3, the offset's high and low parts, then a register count of
    ' 0 and 1, so exactly one register is requested.
    strCmdLine1 = Chr(gbytID) & Chr(3) & Chr(pintOffset \ gcstOLWUC401_Meter) & Chr(pintOffset Mod gcstOLWUC401_Meter) & Chr(0) & Chr(1)
    Call frmPrgBar.Show()
    Call sub_EnableImg(True)
    Call frmPrgBar.imgRXOff.BringToFront()
    ' ================================================================
    ' Status bar  step
    Call sub_SettingPartProg(1, 1)
    ' ================================================================
    ' Iniatialize status bar
    frmMain.sbStatusBar_Panel3.Minimum = 0
    frmMain.sbStatusBar_Panel3.Maximum = 1
    frmMain.sbStatusBar_Panel3.Visible = True
    lngCount = 0
    Call sub_RxTxImg(False)
    lngCount = lngCount + 1
    Call sub_UpdatePrgBar(lngCount, False)
    frmMain.sbStatusBar_Panel3.Value = lngCount
    ' This is the same value the multi-register overload computes for one register (5 + 2 × 1).
    intRetries = 7
    strBuffer = ""
    For intCount = 1 To gbytNumRetrans + 1
      If MCO_FunboolEnvRecDado(intCount, strCmdLine1, strBuffer, intRetries, False, gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) = False Then
       
        Call frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
        Exit Function
        
      End If
      If (gbytTipoConexao < 2) Then
        Application.DoEvents()
      End If
      Call MCO_Sub_GeraCRC_TCP_Com(strBuffer)
      If Len(strBuffer) > 2 Then
        If MCO_funbool_ComparaCRC(strBuffer) = True Then
          If ((Asc(Mid(strBuffer, 2, 1))) <> gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12) Then
            ' The value comes from bytes 4 and 5. In a Modbus read reply, byte 3 holds the byte
            ' count, so it is skipped here.
            pintBufferIn = (Asc(Mid(strBuffer, 4, 1)) * gcstOLWUC401_Meter) + (Asc(Mid(strBuffer, 5, 1)))
            Exit For
          ElseIf (Asc(Mid(strBuffer, 2, 1))) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then
            Application.UseWaitCursor = False
            Call frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
          End If
        Else
          MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage), MsgBoxStyle.Information)
          Application.UseWaitCursor = False
          Call frmPrgBar.Close()
          frmMain.sbStatusBar_Panel3.Visible = False
          Exit Function
        End If
      End If
      ' On the final pass with no usable reply, it shows the same message as the write command and
      ' returns False.
      If intCount > gbytNumRetrans Then
        MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)
        Application.UseWaitCursor = False
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Exit Function
      End If
    Next
    Call frmPrgBar.Close()
    frmMain.sbStatusBar_Panel3.Visible = False
    FunBlnSendGenericCmd03 = 1
    Application.UseWaitCursor = False
    Exit Function
FunBlnSendGenericCmd03_Error:
    Call frmPrgBar.Close()
    frmMain.sbStatusBar_Panel3.Visible = False
    Application.UseWaitCursor = False
  End Function

  ''' <summary>
  ''' Reads pintNumOfPoint registers starting at pintStartAddress and returns the checked reply in
  ''' pstrBufferIn. No progress form, status bar or message is used; every failure simply returns
  ''' False.
  ''' </summary>
  Public Function FunBlnSendGenericCmd03(ByVal pintStartAddress As Integer, ByVal pintNumOfPoint As Integer, ByRef pstrBufferIn As String) As Boolean
  ' ========================================================
  ' this function send a comand based on parameter as output.
  ' ========================================================
    Dim intCount As Integer = 0
    Dim intBufferCount As Integer
    Dim strBuffer As String = ""
    Dim strCmdLine1 As String = ""
    

    FunBlnSendGenericCmd03 = 0
    On Error GoTo FunBlnSendGenericCmd03_Error


    ' The register count is split into high and low parts the same way as the start address.
    strCmdLine1 = Chr(gbytID) & Chr(3) & Chr(pintStartAddress \ gcstOLWUC401_Meter) & Chr(pintStartAddress Mod gcstOLWUC401_Meter) & Chr(pintNumOfPoint \ gcstOLWUC401_Meter) & Chr(pintNumOfPoint Mod gcstOLWUC401_Meter)
   
    intBufferCount = (5 + pintNumOfPoint * 2) \ gcstOLWUC401_Meter
    intBufferCount = pintNumOfPoint Mod gcstOLWUC401_Meter
   
    Dim intRetries As Short
    ' This grows with the register count: 1 register gives 7, as the single-read overload uses,
    ' and 10 registers give 25.
    intRetries = 5 + (2 * pintNumOfPoint)

    strBuffer = ""
    For intCount = 1 To gbytNumRetrans + 1
      If MCO_FunboolEnvRecDado(intCount, strCmdLine1, strBuffer, intRetries, False, gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) = False Then
        Application.UseWaitCursor = False
        Exit Function
      End If

      Call MCO_Sub_GeraCRC_TCP_Com(strBuffer)
      If Len(strBuffer) > 2 Then
        If MCO_funbool_ComparaCRC(strBuffer) = True Then
          If ((Asc(Mid(strBuffer, 2, 1))) <> gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12) Then
            ' The caller receives the whole frame as left by MCO_Sub_GeraCRC_TCP_Com, so header
            ' bytes come before the register data.
            pstrBufferIn = strBuffer
            Exit For
          ElseIf (Asc(Mid(strBuffer, 2, 1))) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then
            Application.UseWaitCursor = False
            Exit Function
          End If
        Else
          Application.UseWaitCursor = False
          Exit Function
        End If
      End If
      ' This is reached only on the final pass when the last reply was two characters or fewer.
      If intCount > gbytNumRetrans Then
        Application.UseWaitCursor = False
        Exit Function
      End If
    Next
   
    FunBlnSendGenericCmd03 = 1
    Exit Function

FunBlnSendGenericCmd03_Error:
    Application.UseWaitCursor = False
  End Function

  ' ******************************************************************************************************************************
  ' Fujnção: Configura as ligações da funções de exibição
  ' ******************************************************************************************************************************
  Public Function FunBln_DownConfigWMP511() As Boolean
    ' Writes each shown row of the equipment's _Config table to the instrument as a
    ' single-register write (function 6). It then sends the configuration name and date-time text
    ' two characters per frame with function "A". Any failure shows a message, closes the progress
    ' UI, sets the cyclic-read flags and returns False. On success it pauses before returning
    ' True.
    Dim intCount As Integer = 0
    Dim blnRet As Boolean
    Dim strBuffer As String = 0
    Dim strValue As String = 0
    Dim strSQL As String = 0
    Dim strType As String = 0
    Dim lngCount As Long
    Dim rs As DAO.Recordset
    ' ========================================================
    Dim lTotCount As Integer
    Dim lStatusCount As Integer
    Dim lBackCount As Integer
    Dim lPart As Integer
    Dim lposOffset As Integer
    Dim iRetries As Short
    Dim lEquiId As Integer = 0
    Dim strEquiName As String = ""

    
    On Error GoTo FunBln_DownConfigWMP511_Error
    FunBln_DownConfigWMP511 = False
    Application.UseWaitCursor = True
    ' Identify type of equipment WUX
    Call Sub_GetIDandNomeEqui(lEquiId, strEquiName)

    ' ========================================================
    ' Querying Products table
    If (lEquiId = 4) Then
      ' Only equipment id 4 gets a query. Any "]" in the name is doubled so the bracketed table
      ' name stays one identifier. Mostrar = -1 matches DAO's True.
      strSQL = "SELECT * FROM [" & Replace(strEquiName, "]", "]]") & "_Config] Where Mostrar = -1; "
     End If

    '---------------------------------------------------------------------------------------------------------


    ' =====================================================================================
    ' Get Configuration Information....
    ' =====================================================================================
    Dim strConfigName As String = ""
    Dim strConfigDatTime As String = ""
    Dim strFullConfigInfo As String = ""
    Dim lTotalSeg As Integer
    Call Sub_GetConfigurationNameAndDataTime(strConfigName, strConfigDatTime)
    ' Name and date-time form one text. Its length sets both the progress maximum and the number
    ' of "A" frames sent later.
    strFullConfigInfo = strConfigName & strConfigDatTime
    lTotalSeg = Len(strFullConfigInfo) \ 2 + 1 'Inform?o de configura?o

    ' =====================================================================================

    rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

    lTotCount = 0
    ' MoveLast comes before RecordCount because a dynaset counts only the rows it has visited.
    ' MoveFirst then rewinds the recordset for the send loop.
    If Not rs.EOF Then
      rs.MoveLast()
      lTotCount = rs.RecordCount
      rs.MoveFirst()
    End If
    ' ========================================================
    ' inicio barra de progresso
    ' ========================================================
    Application.UseWaitCursor = True
    Call frmPrgBar.Show()
    Call sub_EnableImg(True)
    Call frmPrgBar.imgRXOff.BringToFront()
    ' ================================================================
    ' Status bar  step
    Call sub_SettingPartProg(1, lTotCount + lTotalSeg)
    ' ================================================================
    ' Iniatialize status bar
    frmMain.sbStatusBar_Panel3.Minimum = 0
    ' There is one step per row plus lTotalSeg for the text. For example, 12 rows and a
    ' 9-character text give 12 + (9 \ 2 + 1) = 17.
    frmMain.sbStatusBar_Panel3.Maximum = lTotCount + lTotalSeg
    frmMain.sbStatusBar_Panel3.Visible = True
    

    ' ========================================================
    ' iterar pelos tipos de variáveis configuradadas na funu??o de exibi??o
    ' ========================================================
    lngCount = 0

    If Not rs.EOF Then
      Do Until rs.EOF

        Call sub_RxTxImg(False)
        lngCount = lngCount + 1
        Call sub_UpdatePrgBar(lngCount, False)
        frmMain.sbStatusBar_Panel3.Value = lngCount
        System.Windows.Forms.Application.DoEvents()

        ' Offset must not be null, because CType of DBNull raises and goes to the handler. A null
        ' Valor sends 0.
        lposOffset = CType(rs.Fields("Offset").Value, Integer)
        If IsDBNull(rs.Fields("Valor").Value) = False Then
          lPart = CType(rs.Fields("Valor").Value, Integer)
        Else
          lPart = 0
        End If

        strValue = Nothing
        ' Frame layout: gbytID, function 6, the offset's high and low parts, then the value's high
        ' and low parts, giving one register write per row.
        strValue = "" & Chr(gbytID) & Chr(6) & Chr(lposOffset \ gcstOLWUC401_Meter) & Chr(lposOffset Mod gcstOLWUC401_Meter) & Chr(lPart \ gcstOLWUC401_Meter) & Chr(lPart Mod gcstOLWUC401_Meter)

        iRetries = 0
        ' Each row write passes 8. The text chunks below pass 4.
        iRetries = 8

        strBuffer = ""

        For lBackCount = 1 To gbytNumRetrans + 1
          ' A send failure aborts the whole download, so the remaining rows and all of the text
          ' are not sent. Rows already written are not undone.
          If MCO_FunboolEnvRecDado(lBackCount, strValue, strBuffer, iRetries, False, 0) = False Then
            MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C16 + gintLanguage))
            rs.Close()
            Call frmPrgBar.Close()
            ' Every failure path in this method sets these same three flags, hides the progress UI
            ' and, during the row phase, closes rs before leaving.
            gblnStopCyclicRead = True
            gblnIsCyclic = False
            gblnIsCommPolling.IsCommPoll = False
            Application.UseWaitCursor = False
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
          End If
          If (gbytTipoConexao < 2) Then
            Application.DoEvents()
          End If
          Call MCO_Sub_GeraCRC_TCP_Com(strBuffer)
          If Len(strBuffer) > 2 Then
            If MCO_funbool_ComparaCRC(strBuffer) = True Then
              If ((Asc(Mid(strBuffer, 2, 1))) <> gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C15) Then
                Exit For
              ElseIf (Asc(Mid(strBuffer, 2, 1))) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C15 Then
                ' The rejection message appends the reply's third byte as a number.
                MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C1 + gintLanguage) & " " & (Asc(Mid(strBuffer, 3, 1))) & "", MsgBoxStyle.Information)
                gblnStopCyclicRead = True
                gblnIsCyclic = False
                gblnIsCommPolling.IsCommPoll = False
                Application.UseWaitCursor = False
                rs.Close()
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
              End If
            Else
              MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage), MsgBoxStyle.Information)
              gblnIsCommPolling.IsCommPoll = False
              Application.UseWaitCursor = False
              gblnStopCyclicRead = True
              gblnIsCyclic = False
              rs.Close()
              Call frmPrgBar.Close()
              frmMain.sbStatusBar_Panel3.Visible = False
              Exit Function
            End If
          End If
          If lBackCount > gbytNumRetrans Then
            MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)
            gblnStopCyclicRead = True
            gblnIsCyclic = False
            gblnIsCommPolling.IsCommPoll = False
            Application.UseWaitCursor = False
            rs.Close()
            Call frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
          End If
        Next
        ' The method moves to the next row only after Exit For from an accepted reply.
        rs.MoveNext()
      Loop
    End If
    rs.Close()
    ' Setting rs to Nothing here makes the handler skip closing it if the text phase fails.
    rs = Nothing

    '------------------------------------------------------------------
    '---------- Download of Configuration Information in Online Mode
    '------------------------------------------------------------------
    Dim iNumChunks As Integer
    Dim iNumRest As Integer
    Dim iChunk As Integer
    Dim StrUSTTextPart As String

    'Calcular a parte inteira da divis?o:   (lTotalSeg = Len(strFullConfigInfo) \ 2 + 1'Informa?o de configura?o)
    iNumChunks = (Len(strFullConfigInfo) \ 2) + 1
    ' Examples: 11 characters give 6 chunks with a remainder of 1. 10 characters give 6 with a
    ' remainder of 0, which drops to 5 below. 0 characters give 1 chunk, which is kept because of
    ' the iNumChunks <> 1 condition.
    iNumRest = Len(strFullConfigInfo) Mod 2
    iChunk = 0

    If iNumRest = 0 And (iNumChunks <> 1) Then
      'Caso o resto da divis?o seja zero e o n?mero de segmentos diferente de 1 ? feita a seguinte opera??o:
      iNumChunks = iNumChunks - 1
    End If

    ' A For loop evaluates its upper bound once at the start. That is why the inner loop can reuse
    ' lBackCount as its counter without changing how many chunks are sent.
    lBackCount = iNumChunks
    For iChunk = 1 To lBackCount
      lngCount = lngCount + 1
      Call sub_UpdatePrgBar(lngCount, False)
      frmMain.sbStatusBar_Panel3.Value = lngCount
      System.Windows.Forms.Application.DoEvents()

      ' ================================================================================
      StrUSTTextPart = Chr(gbytID) & "A"
      ' Frame layout: gbytID, "A", Chr of the zero-based character offset, then the text. Chunk 3
      ' carries offset 4 and characters 5 and 6. The first two branches build the same frame. The
      ' last chunk of an odd-length text takes the rest, which is one character. An empty text
      ' sends a single frame with offset 0 and no characters.
      If iNumChunks = iChunk And iNumRest = 0 Then
        'Caso o resto da divis?o seja zero
        StrUSTTextPart = StrUSTTextPart & Chr(((iChunk - 1) * 2)) & Mid(strFullConfigInfo, (((iChunk - 1) * 2) + 1), 2)
      ElseIf iChunk <> iNumChunks Then
        'Caso o iChunk be diferente do iNumChunks
        StrUSTTextPart = StrUSTTextPart & Chr(((iChunk - 1) * 2)) & Mid(strFullConfigInfo, (((iChunk - 1) * 2) + 1), 2)
      Else
        StrUSTTextPart = StrUSTTextPart & Chr(((iChunk - 1) * 2)) & Mid(strFullConfigInfo, (((iChunk - 1) * 2) + 1))
      End If

      iRetries = 0
      iRetries = 4

      strBuffer = ""
      For lBackCount = 1 To gbytNumRetrans + 1
        ' A send failure here stops the download partway through the text, after all rows have
        ' already been written.
        If MCO_FunboolEnvRecDado(lBackCount, StrUSTTextPart, strBuffer, iRetries, False, gcstAsyncOLDownloadOnlineWMB101) = False Then
          MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C16 + gintLanguage))
          ' ================================================================
          ' Status
          Call frmPrgBar.Close()
          gblnStopCyclicRead = True
          gblnIsCyclic = False
          gblnIsCommPolling.IsCommPoll = False
          Application.UseWaitCursor = False
          frmMain.sbStatusBar_Panel3.Visible = False
          Exit Function
        End If
        If (gbytTipoConexao < 2) Then
          Application.DoEvents()
        End If
        Call MCO_Sub_GeraCRC_TCP_Com(strBuffer)
        If Len(strBuffer) > 2 Then
          If MCO_funbool_ComparaCRC(strBuffer) = True Then
            ' The literal 193 marks a rejection of a chunk; the message then shows the reply's
            ' third byte.
            If (Asc(Mid(strBuffer, 2, 1))) <> 193 Then
              Exit For
            ElseIf ((Asc(Mid(strBuffer, 2, 1))) = 193) Then
              MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C1 + gintLanguage) & " " & (Asc(Mid(strBuffer, 3, 1))) & "", MsgBoxStyle.Information)
              gblnStopCyclicRead = True
              gblnIsCyclic = False
              gblnIsCommPolling.IsCommPoll = False
              ' ================================================================
              ' Status
              Application.UseWaitCursor = False
              Call frmPrgBar.Close()
              frmMain.sbStatusBar_Panel3.Visible = False
              Exit Function
            End If
          Else
            MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage), MsgBoxStyle.Information)
            gblnIsCommPolling.IsCommPoll = False
            Application.UseWaitCursor = False
            gblnStopCyclicRead = True
            gblnIsCyclic = False
            ' ================================================================
            ' Status
            Call frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
          End If
        End If

        ' This is reached only when the final attempt's reply was too short to check.
        If lBackCount > gbytNumRetrans Then
          MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)
          gblnStopCyclicRead = True
          gblnIsCyclic = False
          gblnIsCommPolling.IsCommPoll = False
          Application.UseWaitCursor = False
          ' ================================================================
          ' Status
          Call frmPrgBar.Close()
          frmMain.sbStatusBar_Panel3.Visible = False
          Exit Function
        End If
      Next

    Next iChunk


    ' ========================================================
    ' Status Bar Off
    ' ========================================================
    Call frmPrgBar.Close()
    frmMain.sbStatusBar_Panel3.Visible = False
    FunBln_DownConfigWMP511 = True
    Application.UseWaitCursor = False
    ' This pause is necessary for the device because download operations are quite lengthy
    Call Threading.Thread.Sleep(gcstAsyncOLSendWUI211CorrPT100mAC7)
    Exit Function
FunBln_DownConfigWMP511_Error:
    ' rs is Nothing both before OpenRecordset completes and after the row phase, so in those cases
    ' only the flags and UI are reset here.
    If Not rs Is Nothing Then rs.Close()
    MsgBox(Garravel.GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage))
    gblnStopCyclicRead = True
    gblnIsCyclic = False
    ' ================================================================
    ' Status
    Call frmPrgBar.Close()
    frmMain.sbStatusBar_Panel3.Visible = False
    gblnIsCommPolling.IsCommPoll = False
    Application.UseWaitCursor = False

  End Function

End Module
