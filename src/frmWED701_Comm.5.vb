' Buttons on this device-communication form either queue a command for asynchronous sending or,
' for the rule upload, talk to the device directly. Every button handler first refuses to act
' while the global gblnBaixarArquivoWED701 flag is set. When bit 1 of gintOnLineStatus is set,
' each handler appends one entry (buffer text, 1000 timeout, command index) to the shared
' gAsyncCmmdSend array instead of communicating here. Offline, most handlers only warn, but the
' rule-upload button runs FunBlnUplConfigRegras synchronously. That function requests four rules
' in turn and writes each comma-separated reply into the equipment's _Config table through DAO. It
' then sets the online bits, resets the queue and calls frmMain.Sub_GoOnline.
Option Compare Text
Option Strict Off
Option Explicit On

Imports DAO
Imports VB = Microsoft.VisualBasic

Partial Public Class frmWED701_Comm
    Inherits System.Windows.Forms.Form

#Region " SMS "




#End Region

#Region "ABA II - PROTEÇÃO"
#Region "PART I - CONFIGURAÇÃO"


    ''' <summary>
    ''' Online, this queues command index 613 with buffer "1". Offline, it performs the whole upload
    ''' on the UI thread and ignores the returned value.
    ''' </summary>
    Private Sub cmdUploadRegras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUploadRegras.Click

        ' While the download flag is set, the handler only shows a warning and changes nothing.
        ' Every button handler below opens with this same guard.
        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True

            ' UBound + 1 followed by ReDim Preserve grows the array by one slot and keeps earlier
            ' entries. The array must already be dimensioned. After the reset to ReDim (0) at the
            ' end of the upload, UBound is 0, so the first command appended afterwards lands at
            ' index 1.
            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(1)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 613

        Else

            ' The offline path blocks the form until all four rules have been tried. The cursor is
            ' cleared again once the function returns.
            Application.UseWaitCursor = True

            Dim booL As Boolean

            booL = FunBlnUplConfigRegras

            Application.UseWaitCursor = False

        End If

    End Sub

    Public Function FunBlnUplConfigRegras() As Boolean
        Try

            ' The result is assigned only here, to 0 (False), and is not changed on any later
            ' path.
            FunBlnUplConfigRegras = 0
            '-------------------------------------------------
            Dim intRegra As Integer
            '-------------------------------------------------
            Dim lngEndRead As Integer
            Dim lngEndWrite As Integer

            Dim intIntervalo As Integer
            Dim intMath As Integer
            Dim intTypeOfFunc As Integer
            Dim intFormat As Integer
            Dim intFifo As Integer
            Dim strId As String

            Dim intHour1 As Integer
            Dim intMin1 As Integer
            Dim intHour2 As Integer
            Dim intMin2 As Integer

            Dim intEndRef As Integer
            Dim intDay As Integer
            Dim intMonth As Integer
            Dim intYear As Integer

            Dim intDay2 As Integer
            Dim intMonth2 As Integer
            Dim intYear2 As Integer

            Dim intMedia As Integer

            Dim dteDataFinal As Date
            Dim dteHoraFinal As Date
            Dim dteDataInicial As Date
            Dim dteHoraInicial As Date

            Dim strRegraNameTmp As String = ""
            Dim strFileName As String = ""

            Dim lngRowCount As Long = 0

            Dim intIndex As Integer = 1
            Dim intRegras As Integer = 0
            '-------------------------------------------------
            Dim intEquiID As Integer = 0
            Dim strEquiName As String = ""
            '-------------------------------------------------
            Sub_GetIDandNomeEqui(intEquiID, strEquiName)

            ' Indicators are reset first and the button is disabled so a second click cannot start
            ' another upload while the loop runs. Every exit path below re-enables it.
            Sub_CleanPicUpl()
            cmdUploadRegras.Enabled = False

            ' The config form is closed before the transfer and shown again after a successful
            ' pass, titled for rule 1.
            frmWED701_Config.Close()


            ' The maximum of 4 matches the four rules. The value is raised once per rule whether
            ' that rule succeeded or not.
            progBar.Maximum = 4

            ' The IP comes from the text box and the port is fixed at 6342. Both globals are set
            ' before any exchange is attempted.
            gstrENIP = txtIPAddress.Text
            gintENPort = 6342

            For intRegras = 1 To 4

                Dim data As String = ""
                Dim datasend As String = ""
                Dim sTimeOut As Short = 0

                Dim words() As String

                sTimeOut = 300

                lblMsgDwlRegras.Visible = True
                lblMsgDwlRegras.Text = "Uploading regra " & intRegras


                data = ""
                ' The request text carries the rule number, e.g. "DL200 UPLOAD3" for the third
                ' rule.
                datasend = "DL200 UPLOAD" & intRegras

                ' The loop makes gbytNumRetrans + 1 attempts; with gbytNumRetrans = 2 it tries 1,
                ' 2 and 3. The attempt number is passed through CByte, so it must stay at or below
                ' 255.
                For intIndex = 1 To (gbytNumRetrans + 1)

                    data = vbNullString

                    Call sub_RxTxImg(False)

                    ' A False return aborts the entire upload at once and restores the UI, with no
                    ' further attempts and no later rules. Retries happen only when the call
                    ' succeeds but returns an empty reply.
                    If Not (MCO_FunboolEnvRecDado(CByte(intIndex), datasend, data, sTimeOut, False, 300)) Then
                        MsgBox("Erro upload regras. Upload abortado!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()

                        frmMain.sbStatusBar_Panel3.Visible = False
                        Application.UseWaitCursor = False
                        lblMsgDwlRegras.Text = ""
                        lblMsgDwlRegras.Visible = False
                        progBar.Visible = False
                        cmdUploadRegras.Enabled = True
                        Exit Function
                    Else
                        ' A non-empty reply is parsed and stored, then Exit For ends the attempts
                        ' for this rule. An empty reply falls through to the retry or the
                        ' final-attempt branch.
                        If data <> "" Then

                            ' Only fields 2 to 21 are used and fields 0 and 1 are ignored. A reply
                            ' with fewer than 22 fields, or a non-numeric value in fields 2 to 20,
                            ' throws. The Catch at the end then aborts the whole upload.
                            words = data.Split(","c)

                            lngEndRead = CInt(words(2))
                            lngEndWrite = CInt(words(3))
                            intEndRef = CInt(words(4))
                            '---------------------------------
                            intIntervalo = CInt(words(5))
                            intHour1 = CInt(words(6))
                            intMin1 = CInt(words(7))
                            intDay = CInt(words(8))
                            intMonth = CInt(words(9))
                            intYear = CInt(words(10))
                            '---------------------------------
                            intTypeOfFunc = CInt(words(11))
                            intFormat = CInt(words(12))
                            intFifo = CInt(words(13))
                            '---------------------------------
                            intMath = CInt(words(14))
                            intHour2 = CInt(words(15))
                            intMin2 = CInt(words(16))
                            intDay2 = CInt(words(17))
                            intMonth2 = CInt(words(18))
                            intYear2 = CInt(words(19))
                            '---------------------------------
                            intMedia = CInt(words(20))
                            '---------------------------------
                            strRegraNameTmp = words(21)
                            ' DateSerial and TimeSerial normalise out-of-range parts: month 13
                            ' rolls into January of the next year, and minute 60 becomes the next
                            ' hour. Two-digit years 0–29 map to 2000–2029 and 30–99 to 1930–1999.
                            ' Seconds are fixed at 1. The "Final" pair comes from fields 6–10 and
                            ' the "Inicial" pair from fields 15–19.
                            dteDataFinal = DateSerial(intYear, intMonth, intDay)
                            dteHoraFinal = TimeSerial(intHour1, intMin1, 1)
                            dteDataInicial = DateSerial(intYear2, intMonth2, intDay2)
                            dteHoraInicial = TimeSerial(intHour2, intMin2, 1)
                            '---------------------------------

                            Dim RsTmp As Recordset

                            ' The table name is the equipment name plus "_Config", and the row is
                            ' chosen by its Regra column matching the rule number.
                            Dim strSQL As String = "SELECT * FROM " & strEquiName & "_Config" & " WHERE Regra = " & intRegras & " ;"
                            RsTmp = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                            '------------------------------------------------
                            If Not RsTmp.EOF Then
                                RsTmp.Edit()
                                ' The stored columns differ from the parsed names: field 2 goes to
                                ' ID, field 3 to EndInicial and field 4 to EndFinal.
                                RsTmp.Fields("ID").Value = lngEndRead
                                '------------------------------------------------
                                RsTmp.Fields("EndInicial").Value = lngEndWrite
                                RsTmp.Fields("Funcao").Value = intTypeOfFunc
                                RsTmp.Fields("Formatacao").Value = intFormat
                                RsTmp.Fields("Fifo").Value = intFifo
                                RsTmp.Fields("EndFinal").Value = intEndRef
                                RsTmp.Fields("Intervalo").Value = intIntervalo
                                RsTmp.Fields("Data_Final").Value = dteDataFinal
                                RsTmp.Fields("Hora_Final").Value = dteHoraFinal
                                RsTmp.Fields("Math").Value = intMath
                                RsTmp.Fields("Data_Inicial").Value = dteDataInicial
                                RsTmp.Fields("Hora_Inicial").Value = dteHoraInicial
                                RsTmp.Fields("Media").Value = intMedia

                                ' NomeArquivo is written only when the name contains an
                                ' underscore, and then only the text before the first one ("ABC_1"
                                ' becomes "ABC"). A name without an underscore leaves the stored
                                ' value unchanged.
                                If strRegraNameTmp.Contains("_") Then

                                    Dim words2() As String = strRegraNameTmp.Split("_"c)

                                    strRegraNameTmp = words2(0)
                                    RsTmp.Fields("NomeArquivo").Value = strRegraNameTmp
                                Else
                                End If

                                ' Update commits the values set after Edit. The recordset is
                                ' closed before the rule's indicator is set.
                                RsTmp.Update()
                            End If
                            RsTmp.Close()

                            Call Sub_ControlPicUplRegras(intRegras, True)

                            Exit For
                        ElseIf intIndex > gbytNumRetrans Then

                            ' On the last attempt with an empty reply, the sent and received
                            ' buffers are logged and the rule is marked failed. The outer loop
                            ' still continues with the next rule.
                            frmPrgBar.Close()

                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False


                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(datasend))
                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(data))
                            Call Sub_ControlPicUplRegras(intRegras, False)
                        End If

                    End If
                Next intIndex

                ' The progress bar advances after every rule regardless of outcome; after rule 3
                ' it shows 3 of 4.
                progBar.Visible = True
                lngRowCount += 1
                progBar.Value = lngRowCount
            Next intRegras


            lblMsgDwlRegras.Text = "Último upload de regras: " & Now()

            progBar.Visible = False
            cmdUploadRegras.Enabled = True

            ' The two Or operations set bits 1 and 32 and keep all other status bits as they were.
            gintOnLineStatus = gintOnLineStatus Or 1
            gintOnLineStatus = gintOnLineStatus Or 32

            frmMain.sbarLbl_Rx.Visible = True
            frmMain.sbarLbl_Tx.Visible = True


            ' ReDim without Preserve discards any commands queued before the upload and leaves a
            ' single element at index 0.
            ReDim gAsyncCmmdSend(0)

            frmMain.Sub_GoOnline()

            Application.UseWaitCursor = False


            frmWED701_Config.Show()
            frmWED701_Config.Text = "Regra: " & 1

            ' If the explorer is already open, it gets focus and selects the first grandchild of
            ' the first node. That path must exist in the tree; if it does not, the exception
            ' lands in the Catch below, which reports an upload error.
            If Not (MGE_CheckIsFormOpened("frmWED701_Explorer")) Then
                frmWED701_Explorer.Show()
            Else
                frmWED701_Explorer.Focus()
                frmWED701_Explorer.trwWED701Config.SelectedNode = frmWED701_Explorer.trwWED701Config.Nodes(0).Nodes(0).Nodes(0)
            End If

        Catch ex As Exception
            ' This mirrors the cleanup of the failed-send path: it clears the cursor, label and
            ' progress bar and re-enables the button.
            MsgBox("Erro upload regras. Upload abortado!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
            frmPrgBar.Close()

            frmMain.sbStatusBar_Panel3.Visible = False
            Application.UseWaitCursor = False
            lblMsgDwlRegras.Text = ""
            lblMsgDwlRegras.Visible = False
            progBar.Visible = False
            cmdUploadRegras.Enabled = True
        End Try

    End Function

#End Region
#End Region
#Region "ABA III - LEITURA DE AQUISOES"
#Region "PART I - CONFIGURACAO"

    ''' <summary>
    ''' Clicking this picture does nothing.
    ''' </summary>
    Private Sub picDwlRegra2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDwlRegra2_OK.Click

    End Sub

    ''' <summary>
    ''' Online, this queues command index 601 with buffer "1". Offline, it only warns. The start
    ''' buttons for rules 2 and 3 follow the same pattern with 602/"2" and 603/"3".
    ''' </summary>
    Private Sub cmdAquiR1Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR1Iniciar.Click
        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True
            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(1)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 601

        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

    End Sub


    Private Sub cmdAquiR2Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR2Iniciar.Click
        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True
            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(2)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 602

        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If
    End Sub


    Private Sub cmdAquiR3Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR3Iniciar.Click
        ' The handler proceeds only when the sender is the button itself. Because it is wired only
        ' to that button, the check matters when the method is called directly with another
        ' sender.
        If Not sender.Equals(cmdAquiR3Iniciar) Then Exit Sub

        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True
            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(3)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 603

        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If
    End Sub
    ''' <summary>
    ''' Rule 4 takes its command index from the named constant rather than from a literal, and sends
    ''' buffer "4".
    ''' </summary>
    Private Sub cmdAquiR4Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR4Iniciar.Click
        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True
            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(4)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = gcstAsyncOLSendCmdIniciarRegra4

        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' The stop buttons queue 605 to 608 with the rule number as buffer text: 605/"1" for rule 1,
    ''' 606/"2" for rule 2, 607/"3" for rule 3 and 608/"4" for rule 4.
    ''' </summary>
    Private Sub cmdAquiR1Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR1Parar.Click
        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True
            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(1)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 605

        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If
    End Sub


    Private Sub cmdAquiR2Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR2Parar.Click
        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True
            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(2)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 606

        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' This method has no Handles clause. It queues the same entry as the rule-2 stop button
    ''' (606/"2") but skips the download-flag check and the wait cursor, and does nothing at all
    ''' when offline.
    ''' </summary>
    Private Sub VbWidgetSRegra2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then


            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(2)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 606

        End If

    End Sub

    Private Sub cmdAquiR4Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR4Parar.Click
        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True
            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(4)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 608

        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If
    End Sub
    Private Sub cmdAquiR3Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR3Parar.Click
        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim lngnext As Long = 0
        '---------------------------------------------------------------------------------
        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True
            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(3)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 607

        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

    End Sub

#End Region
#Region "PART II - LEITURA DAS AQUISOES"

    ''' <summary>
    ''' This queues command index 609 with buffer "1". Unlike the other handlers, it sets the wait
    ''' cursor after the entry is queued.
    ''' </summary>
    Private Sub cmdLerVoltBat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerVoltBat.Click

        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim lngnext As Long = 0

        If gintOnLineStatus And 1 Then

            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(1)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 609

            Application.UseWaitCursor = True
        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' This queues command index 610 with buffer "1" when online.
    ''' </summary>
    Private Sub cmdLerDataHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerDataHora.Click

        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim lngnext As Long = 0

        If gintOnLineStatus And 1 Then

            Application.UseWaitCursor = True
            Dim strDataWrite As Integer = 0
            Dim strTimeWrite As String = ""

            lngnext = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngnext)
            gAsyncCmmdSend(lngnext).Buffer = CStr(1)
            gAsyncCmmdSend(lngnext).TimeOut = 1000
            gAsyncCmmdSend(lngnext).CommandIndex = 610

        Else

            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' The date picker gets today's date at midnight and the time picker gets the full current date
    ''' and time. Today and Now are read separately, so a click just at midnight can leave them a
    ''' day apart.
    ''' </summary>
    Private Sub cmdRelogioPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelogioPC.Click
        dtpDataRelogioPC.Value = System.DateTime.Today
        dtpTimeRelogioPC.Value = Now()
    End Sub

#End Region
#End Region

End Class
