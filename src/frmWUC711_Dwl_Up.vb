' Reads and shows the settings of two communication ports, and queues download, upload and
' parameter-read commands. The button handlers and SubCmdAssynLerPrmComm send nothing themselves.
' When bit 0 of gintOnLineStatus is set, each appends one entry to the shared gAsyncCmmdSend array
' with a buffer, a timeout of 1000 and command index 86, 87 or 152. Fun_BlnReadCommPrmWUC711 works
' differently: it configures the link, sends one synchronous read of six words starting at the BR0
' offset, checks the reply and fills the port 1 and port 2 boxes using lookups in gdbConst.
' Loading the form refreshes the status boxes from gtypCmdLook and then queues the 152 entry.
Option Compare Text

Public Class frmWUC711_Dwl_Up


    '**********************************************************************************
    '  Description: Command Button cmdDownload click event.
    '
    '  Parameters: IN     - sender - Object that activate the event
    '              IN     - e - ClickEvent object
    '
    '  Returns:    Void
    '
    '  Special Considerations: None
    '**********************************************************************************
    Private Sub cmdDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDownload.Click

        Dim lngNext As Long, _
            strEqName As String, _
            intCount As Integer

        lngNext = 0

        '--- checks if there is online comm ---------------------------------------
        If (gintOnLineStatus And 1) Then
            intCount = 0
            strEqName = ""

            ' Grows the shared queue by one slot at UBound + 1 with ReDim Preserve, keeping
            ' earlier entries; gAsyncCmmdSend must already be allocated, because UBound on an
            ' unallocated array raises an error.
            lngNext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNext)
            ' The six-character frame is built with Chr: device ID gbytID, function code 3, then
            ' the words 0 and 1, each as high byte then low byte, which asks for one word starting
            ' at address 0.
            gAsyncCmmdSend(lngNext).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) _
                                             & Chr(0) & Chr(1)


            ' Runs after Buffer is filled but before TimeOut and CommandIndex are set, so the new
            ' slot is already in the array but not yet tagged while this call executes.
            Call Mod_AtualizaDBCanalWUC711()

            gAsyncCmmdSend(lngNext).TimeOut = 1000
            ' Index 86 is what separates this entry from the upload (87) and parameter-read (152)
            ' entries, which share the same queue and timeout.
            gAsyncCmmdSend(lngNext).CommandIndex = 86

        End If

    End Sub

    '**********************************************************************************
    '  Description: Command Button cmdUpload click event.
    '
    '  Parameters: IN     - sender - Object that activate the event
    '              IN     - e - ClickEvent object
    '
    '  Returns:    Void.
    '
    '  Special Considerations: None
    '**********************************************************************************
    Private Sub cmdUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim lngNext As Long, _
       strComm As String, _
       j As Integer, intEqId As Integer, strMssg As String

        lngNext = 0

        strComm = ""

        '--- checks if there is online comm ---------------------------------------
        If (gintOnLineStatus And 1) Then


            j = 0
            strMssg = ""
            ' Fetches ID and name before queueing; the frame below is built from gbytID alone.
            Sub_GetIDandNomeEqui(intEqId, strMssg)

            lngNext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNext)
            ' Same one-word read frame as the download button; only CommandIndex 87 and the two
            ' flag resets below differ.
            strComm = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) _
                                           & Chr(1)
            gAsyncCmmdSend(lngNext).Buffer = strComm

            gAsyncCmmdSend(lngNext).TimeOut = 1000
            gAsyncCmmdSend(lngNext).CommandIndex = 87
            ' Both cyclic-read flags are cleared once the upload entry is in place.
            gblnStopCyclicRead = False
            gblnIsCyclic = False

        End If

    End Sub
    Private Sub frmWUC711_Dwl_Up_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Status boxes are filled from gtypCmdLook first, then the 152 entry is queued for later
        ' processing.
        Sub_UpdateStatusComm()
        SubCmdAssynLerPrmComm()
    End Sub
    '**********************************************************************************
    '  Description: this function shows the updated read status informations.
    '
    '  Parameters: void
    '
    '  Returns:    void
    '
    '  Special Considerations: None
    '**********************************************************************************
    Public Sub Sub_UpdateStatusComm()

        ' Bit 0 of intStatus picks connected port 1 or 2, bit 1 picks Normal or Default, bit 2
        ' picks the last-written port. Example: intStatus = 5 (binary 101) shows port 2, Normal,
        ' last written 2.
        txtPortaConec.Text = CStr(((gtypCmdLook.intStatus) And 1) + 1)

        If (gtypCmdLook.intStatus And 2) = 0 Then
            txtStatusPorta.Text = "Normal"
        Else
            txtStatusPorta.Text = "Default"
        End If

        ' Masking with 4 and integer-dividing by 4 turns bit 2 into 0 or 1 before adding 1.
        txtUltimaEscrita.Text = CStr(((gtypCmdLook.intStatus And 4) \ 4) + 1)

    End Sub

    Public Sub SubCmdAssynLerPrmComm()

        Dim lngNext As Long, _
            strStxComm As String

        lngNext = 0

        '--- checks if there is online comm ---------------------------------------
        If (gintOnLineStatus And 1) Then


            ' Appends one slot the same way as the buttons, so the array must already be
            ' allocated.
            lngNext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNext)

            ' The entry carries an empty buffer, so it is identified only by CommandIndex 152 and
            ' its timeout.
            strStxComm = String.Empty
            gAsyncCmmdSend(lngNext).Buffer = strStxComm

            gAsyncCmmdSend(lngNext).TimeOut = 1000
            gAsyncCmmdSend(lngNext).CommandIndex = 152

        End If
    End Sub

    Public Sub sub_UpdateLanguage_frmWUC711_Dwl_Up()
        ' Each caption is fetched as GetStrings(base + gintLanguage), so gintLanguage acts as an
        ' offset into one string table; bases 406, 322 and 407 are shared by both port groups,
        ' which the " 1" and " 2" suffixes tell apart.
        Me.Text = GetStrings(5 + gintLanguage)
        Me.cmdDownload.Text = GetStrings(85 + gintLanguage)
        Me.cmdUpload.Text = GetStrings(86 + gintLanguage)
        Me.gbComm.Text = GetStrings(402 + gintLanguage)
        Me.lblPortaConec.Text = GetStrings(403 + gintLanguage)
        Me.lblStatusPorta.Text = GetStrings(404 + gintLanguage)
        Me.lblPortaUltEscrita.Text = GetStrings(405 + gintLanguage)
        Me.gbPrmAtuaisP1.Text = GetStrings(406 + gintLanguage) & " 1"
        Me.lblParP1.Text = GetStrings(322 + gintLanguage) & " :"
        Me.lblDR1.Text = GetStrings(407 + gintLanguage)
        Me.gbPrmAtuaisP2.Text = GetStrings(406 + gintLanguage) & " 2"
        Me.lblParP2.Text = GetStrings(322 + gintLanguage) & " :"
        Me.lblDR2.Text = GetStrings(407 + gintLanguage)

    End Sub

    ''' <summary>
    ''' Returns True only when the BR0 block is read, passes the length, CRC and ID checks and both
    ''' ports' values are decoded; every other path shows a message and returns False.
    ''' </summary>
    Public Function Fun_BlnReadCommPrmWUC711(ByVal pstrEquip As String) As Boolean


        Dim strParamLido As String, blnbadRead As Boolean _
        , intTry As Integer, intOffBR0 As Integer, bytIndex As Integer, Ind As Integer _
        , intIndexBaudRate As Integer, intIndexDR As Integer, intIndexParidade As Integer _
             , strMsgErr As String, blnWrongPort As Boolean, strSql As String _
             , objConst_BaudRate As DAO.Recordset, objConstParidade As DAO.Recordset _
             , strCmdSend As String _
             , bytAnalog As Byte

        On Error GoTo errHandler

        '--- update the port status ----------------------------------------
        If gstrParidade = "EVEN" Then
            ' The port settings string is parity letter, 8 data bits and 1 stop bit; any parity
            ' other than EVEN or ODD gives N, and the comparison ignores case because of Option
            ' Compare Text.
            gstrConfigPorta = "E,8,1"
        ElseIf gstrParidade = "ODD" Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnWrongPort = False
        strMsgErr = Nothing

        ' The port check runs before any port is set up; on failure its message is shown with
        ' gcstPrgExcp as the title.
        Call MCO_SubChecaPortaCom(blnWrongPort, strMsgErr)

        If blnWrongPort Then

            MsgBox(strMsgErr, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, gcstPrgExcp)

            Fun_BlnReadCommPrmWUC711 = False
            Exit Function

        End If

        ' Connection types below 2 reconfigure the serial port from the global baud rate, settings
        ' string and port number; type 2 calls sub_ConnectEneth; higher values continue without
        ' either.
        If gbytTipoConexao < 2 Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            If gblnErrorPortNumber Then
                Fun_BlnReadCommPrmWUC711 = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then
            Call sub_ConnectEneth()
        End If

        ' From here on, every exit path sets UseWaitCursor back to False.
        System.Windows.Forms.Application.UseWaitCursor = True


        '-----------------------------------------------------------------------
        'Reads BR0 (ID & Baud Rate)
        intOffBR0 = MDB_FunGetOffsetFromMnemonico("BR0", pstrEquip)

        ' An offset of -1 is treated as failure and ends in errHandler.
        If intOffBR0 = -1 Then
            GoTo errHandler
        End If

        ' The request is ID, function 3, the BR0 offset with high byte 0 and low byte intOffBR0,
        ' then a count of 6 words; only the low byte carries the offset, so offsets above 255
        ' don't fit this frame.
        strParamLido = Nothing

        '-------- Sends command to reading configuration - ID and BaudRate----------
        strParamLido = Chr(gbytID) & Chr(3) & Chr(0) & Chr(intOffBR0) _
                       & Chr(0) & Chr(6)
        ' 17 is the reply length passed to MCO_FunboolEnvRecDado: ID, function code and byte count
        ' (3), plus six words (12), plus two CRC bytes (2).
        bytIndex = 17

        ' The loop runs exactly once with intTry = 1; it succeeds only by leaving through Exit
        ' For, because the intTry check at its end always returns False.
        For Ind = 1 To 1
            intTry = Ind
            strCmdSend = Nothing

            ' A False result is treated as no answer and ends the read with message 102.
            blnbadRead = MCO_FunboolEnvRecDado(intTry, strParamLido, _
                                 strCmdSend, bytIndex, False, 100)

            '--- check if occured an actual reading (comm answered) ---
            If Not blnbadRead Then

                System.Windows.Forms.Application.UseWaitCursor = False
                MsgBox((GetStrings(102 + gintLanguage)), _
                          MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetStrings(102 + gintLanguage))
                Fun_BlnReadCommPrmWUC711 = False
                Exit Function

            End If

            ' Called on the reply before its length and CRC are checked.
            Call MCO_Sub_GeraCRC_TCP_Com(strCmdSend)

            ' A length above 2 guards the Mid calls on the first two characters; a too-short or
            ' bad-CRC reply shows message 106 and then also reaches the try check, so message 99
            ' follows it.
            If (Len(strCmdSend) > 2) Then
                If ((MCO_funbool_ComparaCRC(strCmdSend))) Then
                    If ((Asc(Mid(strCmdSend, 1, 1)) = gbytID)) Then
                        ' &H83 is function 3 with its high bit set; in that case the third reply
                        ' byte is shown as an error code.
                        If Asc(Mid(strCmdSend, 2, 1)) <> &H83 Then 'check if there is no internal error
                            bytAnalog = Asc(Mid$(strCmdSend, 3, 1))
                            ' Drops ID, function code and byte count, then the two trailing CRC
                            ' bytes, leaving the 12 data bytes indexed from 1.
                            strCmdSend = Mid(strCmdSend, 4)
                            strCmdSend = Mid(strCmdSend, 1, Len(strCmdSend) - 2)


                            bytIndex = 1
                            txtAtualIDP1.Text = gbytID
                            ' Each value is a big-endian word, high byte times 256 plus low byte;
                            ' for example, bytes 0 and 2 give index 2. Word order is port 1 baud,
                            ' parity and data rate, then the same three for port 2.
                            intIndexBaudRate = (Asc(Mid$(strCmdSend, bytIndex, 1)) * 256) + Asc(Mid$(strCmdSend, bytIndex + 1, 1))

                            strSql = "SELECT * FROM BaudRate WHERE Index = " & intIndexBaudRate & " ; "


                            objConst_BaudRate = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            ' If no row matches the index, the text box keeps its previous
                            ' content.
                            If Not objConst_BaudRate.EOF Then
                                txtAtualBaudRateP1.Text = objConst_BaudRate.Fields("Taxa").Value
                            End If

                            objConst_BaudRate.Close()

                            bytIndex = bytIndex + 2
                            intIndexParidade = (Asc(Mid$(strCmdSend, bytIndex, 1)) * 256) + Asc(Mid$(strCmdSend, bytIndex + 1, 1))

                            strSql = "SELECT * FROM Paridade WHERE Index = " & intIndexParidade & " ; "

                            objConstParidade = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If Not objConstParidade.EOF Then
                                txtAtualParidadeP1.Text = objConstParidade.Fields("Paridade").Value
                            End If

                            objConstParidade.Close()

                            bytIndex = bytIndex + 2

                            Dim bcr_CB As Integer = 0
                            Dim bcr_DB As Integer = 0
                            Dim bcr_ID As Integer = 0

                            ' Version fields are read once, between port 1's parity and data rate;
                            ' bcr_DB then selects the data-rate formula for both ports, and a True
                            ' result sends control to errHandler.
                            If FunGetFirmwareVersion(bcr_CB, bcr_DB, bcr_ID) Then
                                GoTo errHandler
                            End If


                            ' With bcr_DB >= 1 the shown data rate is the word plus 2, 3, 4 or 5
                            ' for baud index >= 3, 2, 1 or 0; otherwise it is (k + word) * 3 with
                            ' k = 1, 2, 3 or 5. Example: baud index 2 and word 1 give 4 when
                            ' bcr_DB is 1 and 9 when it is 0. A negative baud index goes to
                            ' errHandler.
                            intIndexDR = (Asc(Mid$(strCmdSend, bytIndex, 1)) * 256) + Asc(Mid$(strCmdSend, bytIndex + 1, 1))
                            '-- Rev 4.00.37
                            If bcr_DB >= 1 Then
                                If intIndexBaudRate >= 3 Then 'baudrate 1800 or below
                                    txtDR1Atual.Text = intIndexDR + 2
                                ElseIf intIndexBaudRate = 2 Then '2400
                                    txtDR1Atual.Text = intIndexDR + 3
                                ElseIf intIndexBaudRate = 1 Then '4800
                                    txtDR1Atual.Text = intIndexDR + 4
                                ElseIf intIndexBaudRate = 0 Then '9600
                                    txtDR1Atual.Text = intIndexDR + 5
                                Else
                                    GoTo errHandler
                                End If
                            Else
                                If intIndexBaudRate >= 3 Then 'baudrate 1800 or below
                                    txtDR1Atual.Text = (1 + intIndexDR) * 3
                                ElseIf intIndexBaudRate = 2 Then '2400
                                    txtDR1Atual.Text = (2 + intIndexDR) * 3
                                ElseIf intIndexBaudRate = 1 Then '4800
                                    txtDR1Atual.Text = (3 + intIndexDR) * 3
                                ElseIf intIndexBaudRate = 0 Then '9600
                                    txtDR1Atual.Text = (5 + intIndexDR) * 3
                                Else
                                    GoTo errHandler
                                End If
                            End If

                            '---------------------

                            bytIndex = bytIndex + 2
                            ' Port 2 shows the same gbytID as port 1; the six words hold no
                            ' per-port ID.
                            txtAtualIDP2.Text = gbytID
                            intIndexBaudRate = (Asc(Mid$(strCmdSend, bytIndex, 1)) * 256) + Asc(Mid$(strCmdSend, bytIndex + 1, 1))

                            strSql = "SELECT * FROM BaudRate WHERE Index = " & intIndexBaudRate & " ; "

                            objConst_BaudRate = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If Not objConst_BaudRate.EOF Then
                                txtAtualBaudRateP2.Text = objConst_BaudRate.Fields("Taxa").Value
                            End If

                            objConst_BaudRate.Close()

                            bytIndex = bytIndex + 2
                            intIndexParidade = (Asc(Mid$(strCmdSend, bytIndex, 1)) * 256) + Asc(Mid$(strCmdSend, bytIndex + 1, 1))

                            strSql = "SELECT * FROM Paridade WHERE Index = " & intIndexParidade & " ; "

                            objConstParidade = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If Not objConstParidade.EOF Then
                                txtAtualParidadeP2.Text = objConstParidade.Fields("Paridade").Value
                            End If

                            objConstParidade.Close()

                            bytIndex = bytIndex + 2
                            ' Same data-rate rule as port 1, reusing bcr_DB from the single
                            ' version read.
                            intIndexDR = (Asc(Mid$(strCmdSend, bytIndex, 1)) * 256) + Asc(Mid$(strCmdSend, bytIndex + 1, 1))

                            '------------------ Rev 3.80 ------------------------------
                            If bcr_DB >= 1 Then
                                If intIndexBaudRate >= 3 Then 'baudrate 1800 or below
                                    txtDR2Atual.Text = intIndexDR + 2
                                ElseIf intIndexBaudRate = 2 Then '2400
                                    txtDR2Atual.Text = intIndexDR + 3
                                ElseIf intIndexBaudRate = 1 Then '4800
                                    txtDR2Atual.Text = intIndexDR + 4
                                ElseIf intIndexBaudRate = 0 Then '9600
                                    txtDR2Atual.Text = intIndexDR + 5
                                Else
                                    GoTo errHandler
                                End If
                            Else
                                If intIndexBaudRate >= 3 Then 'baudrate 1800 or below
                                    txtDR2Atual.Text = (1 + intIndexDR) * 3
                                ElseIf intIndexBaudRate = 2 Then '2400
                                    txtDR2Atual.Text = (2 + intIndexDR) * 3
                                ElseIf intIndexBaudRate = 1 Then '4800
                                    txtDR2Atual.Text = (3 + intIndexDR) * 3
                                ElseIf intIndexBaudRate = 0 Then '9600
                                    txtDR2Atual.Text = (5 + intIndexDR) * 3
                                Else
                                    GoTo errHandler
                                End If
                            End If
                            '----------------------------------------------------------
                            bytIndex = bytIndex + 2

                            ' Exit For skips the try check, so control reaches the success return.
                            Exit For

                        Else
                            ' Inside this branch the function byte is already &H83, so the test
                            ' holds and message 104 is shown with the third reply byte.
                            If Asc(Mid$(strCmdSend, 2, 1)) = &H83 Then ' if internal error
                                MsgBox(GetStrings(104 + gintLanguage) & " " & (Asc(Mid$(strCmdSend, 3, 1))) & "", _
                                          MsgBoxStyle.Information, Nothing)
                                System.Windows.Forms.Application.UseWaitCursor = False
                                Fun_BlnReadCommPrmWUC711 = False
                                Exit Function
                            End If
                        End If
                    Else
                        ' Reached when the reply's first byte differs from gbytID.
                        MsgBox(GetStrings(106 + gintLanguage), _
                                  MsgBoxStyle.Information, Nothing)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Fun_BlnReadCommPrmWUC711 = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), _
                                              MsgBoxStyle.Information, Nothing)
                    System.Windows.Forms.Application.UseWaitCursor = False
                End If
            End If
            ' intTry is 1 here, so reaching this check always ends the read with message 99 and
            ' False.
            If intTry > 0 Then
                Call MsgBox(GetStrings(99 + gintLanguage), _
                                        MsgBoxStyle.OkOnly, Nothing)
                System.Windows.Forms.Application.UseWaitCursor = False
                Fun_BlnReadCommPrmWUC711 = False
                Exit Function
            End If
        Next
        ' Only the Exit For path arrives here.
        System.Windows.Forms.Application.UseWaitCursor = False
        Fun_BlnReadCommPrmWUC711 = True

        Exit Function

' Reached by the explicit GoTo statements (missing BR0 offset, version read result, negative baud
' index) and by any runtime error under On Error GoTo.
errHandler:

        MsgBox("Erro interno.", MsgBoxStyle.Critical, Nothing)
        System.Windows.Forms.Application.UseWaitCursor = False
        Fun_BlnReadCommPrmWUC711 = False
        Exit Function
    End Function

    ''' <summary>
    ''' Controls must exist before captions are set, so the language update follows
    ''' InitializeComponent; the form becomes an MDI child of frmMain, and frmMain is shown before
    ''' the captions are applied.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

        Call sub_UpdateLanguage_frmWUC711_Dwl_Up()

    End Sub
End Class
