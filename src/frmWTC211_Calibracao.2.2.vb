' Drives AD calibration of a device. Button handlers append framed commands to the shared
' gAsyncCmmdSend queue, but only while the 1 bit of gintOnLineStatus is set.
' FunBln_WTC211_SendSenhaCalibrar sends the queued entries tagged 1701 through
' MCO_FunboolEnvRecDado. FunBln_WTC211_Calibrar makes one exchange and decodes two readings from
' the reply. SubAtualizaValorCalib shows each reading in one of twenty boxes, coloured by range,
' and passDataADLogger reads back both the text and the colour of every box before logging, so the
' boxes must be filled first. Text comparison mode applies to every string comparison in the file.
Option Compare Text

Imports System.IO.Ports
Imports System.Threading


Partial Public Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passa dados da calibração do AD para o frmADLogger
    ''' </summary>
    Private Sub passDataADLogger()

        ' Runs only when all twenty boxes hold text, and VB's And evaluates every operand. It asks
        ' the operator to confirm the outcome, sets the VERDE or VERMELHO verdict from the box
        ' colours, parses the readings and the firmware and software versions, then makes one call
        ' to frmADLogger.WTC211_ADLog. If any box is empty, nothing happens and no message is
        ' shown.
        If Me.txtZeroC0.Text <> "" And _
            Me.txtZeroC1.Text <> "" And _
            Me.txtZeroC2.Text <> "" And _
            Me.txtZeroC3.Text <> "" And _
            Me.txtZeroC4.Text <> "" And _
            Me.txtSpanPT100C0.Text <> "" And _
            Me.txtSpanPT100C1.Text <> "" And _
            Me.txtSpanPT100C2.Text <> "" And _
            Me.txtSpanPT100C3.Text <> "" And _
            Me.txtSpanPT100C4.Text <> "" And _
            Me.txtZeroMVC0.Text <> "" And _
            Me.txtZeroMVC1.Text <> "" And _
            Me.txtZeroMVC2.Text <> "" And _
            Me.txtZeroMVC3.Text <> "" And _
            Me.txtZeroMVC4.Text <> "" And _
            Me.txtSpanMVC0.Text <> "" And _
            Me.txtSpanMVC1.Text <> "" And _
            Me.txtSpanMVC2.Text <> "" And _
            Me.txtSpanMVC3.Text <> "" And _
            Me.txtSpanMVC4.Text <> "" Then

            Dim resp As Integer
            Dim result As DialogResult = DialogResult.None

            result = MessageBox.Show("A calibração foi concluída com sucesso?" + vbCrLf + vbCrLf + _
                                         "Sim, os valores de AD estão corretos e o equipamento foi calibrado." + vbCrLf + _
                                         "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." + vbCrLf + _
                                         "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," + vbCrLf + _
                                         "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            ' Yes maps to 1 and No to 0 for the logged result, and Cancel leaves without logging.
            ' The dialog offers only these three buttons, and closing it with the window button
            ' returns Cancel.
            If (result = DialogResult.Yes) Then
                resp = 1
            ElseIf (result = DialogResult.No) Then
                resp = 0
            ElseIf (result = DialogResult.Cancel) Then
                Exit Sub
            End If

            Dim boo_link As String

            ' The verdict is VERDE only when every box still carries DefColorOK, the colour
            ' SubAtualizaValorCalib gives in-range readings. One out-of-range reading makes the
            ' whole run VERMELHO, but the run is still logged.
            If Me.txtZeroC0.BackColor = DefColorOK And _
            Me.txtZeroC1.BackColor = DefColorOK And _
            Me.txtZeroC2.BackColor = DefColorOK And _
            Me.txtZeroC3.BackColor = DefColorOK And _
            Me.txtZeroC4.BackColor = DefColorOK And _
            Me.txtSpanPT100C0.BackColor = DefColorOK And _
            Me.txtSpanPT100C1.BackColor = DefColorOK And _
            Me.txtSpanPT100C2.BackColor = DefColorOK And _
            Me.txtSpanPT100C3.BackColor = DefColorOK And _
            Me.txtSpanPT100C4.BackColor = DefColorOK And _
            Me.txtZeroMVC0.BackColor = DefColorOK And _
            Me.txtZeroMVC1.BackColor = DefColorOK And _
            Me.txtZeroMVC2.BackColor = DefColorOK And _
            Me.txtZeroMVC3.BackColor = DefColorOK And _
            Me.txtZeroMVC4.BackColor = DefColorOK And _
            Me.txtSpanMVC0.BackColor = DefColorOK And _
            Me.txtSpanMVC1.BackColor = DefColorOK And _
            Me.txtSpanMVC2.BackColor = DefColorOK And _
            Me.txtSpanMVC3.BackColor = DefColorOK And _
            Me.txtSpanMVC4.BackColor = DefColorOK Then

                boo_link = "VERDE"

            Else
                boo_link = "VERMELHO"
            End If

            Dim pintTemp0 As Integer
            Dim pintTemp1 As Integer
            Dim pintTemp2 As Integer
            Dim pintTemp3 As Integer
            Dim pintPt_100c0 As Integer
            Dim pintPt_100c1 As Integer
            Dim pintPt_100c2 As Integer
            Dim pintGnd_100c0 As Integer
            Dim pintGnd_100c1 As Integer
            Dim pintGnd_100c2 As Integer
            Dim pintTemp4 As Integer
            Dim pintPt_100c3 As Integer
            Dim pintPt_100c4 As Integer
            Dim pintGnd_100c3 As Integer
            Dim pintGnd_100c4 As Integer
            Dim pintZero_MVC0 As Integer
            Dim pintZero_MVC1 As Integer
            Dim pintZero_MVC2 As Integer
            Dim pintZero_MVC3 As Integer
            Dim pintSpan_MVC0 As Integer
            Dim pintSpan_MVC1 As Integer
            Dim pintSpan_MVC2 As Integer
            Dim pintZero_MVC4 As Integer
            Dim pintSpan_MVC3 As Integer
            Dim pintSpan_MVC4 As Integer
            Dim firmwareVersion As String = ""

            ' SubAtualizaValorCalib writes these boxes as CStr of an integer, so each parses back
            ' to the AD value it showed. The pintTemp locals take the Zero boxes and the
            ' pintPt_100 locals take the SpanPT100 boxes.
            pintTemp0 = CInt(Me.txtZeroC0.Text)
            pintTemp1 = CInt(Me.txtZeroC1.Text)
            pintTemp2 = CInt(Me.txtZeroC2.Text)
            pintTemp3 = CInt(Me.txtZeroC3.Text)

            pintTemp4 = CInt(Me.txtZeroC4.Text)
            pintPt_100c0 = CInt(Me.txtSpanPT100C0.Text)
            pintPt_100c1 = CInt(Me.txtSpanPT100C1.Text)
            pintPt_100c2 = CInt(Me.txtSpanPT100C2.Text)
            pintPt_100c3 = CInt(Me.txtSpanPT100C3.Text)
            pintPt_100c4 = CInt(Me.txtSpanPT100C4.Text)
            pintZero_MVC0 = CInt(Me.txtZeroMVC0.Text)
            pintZero_MVC1 = CInt(Me.txtZeroMVC1.Text)
            pintZero_MVC2 = CInt(Me.txtZeroMVC2.Text)
            pintZero_MVC3 = CInt(Me.txtZeroMVC3.Text)
            pintZero_MVC4 = CInt(Me.txtZeroMVC4.Text)
            pintSpan_MVC0 = CInt(Me.txtSpanMVC0.Text)
            pintSpan_MVC1 = CInt(Me.txtSpanMVC1.Text)
            pintSpan_MVC2 = CInt(Me.txtSpanMVC2.Text)
            pintSpan_MVC3 = CInt(Me.txtSpanMVC3.Text)
            pintSpan_MVC4 = CInt(Me.txtSpanMVC4.Text)

            Dim intMajor As Integer = 0
            Dim intMinor As Integer = 0
            Dim intBuild As Integer = 0

            ' The version text is built only when FunGetFirmwareVersion returns False; for
            ' example, 2, 1 and 5 give "2.1.5". Any other result sends an empty firmware string to
            ' the logger.
            If FunGetFirmwareVersion(intMajor, intMinor, intBuild) = False Then
                firmwareVersion = intMajor & "." & intMinor & "." & intBuild
            Else
                firmwareVersion = ""
            End If

            Dim softwareversion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & _
                                     My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision


            ' The argument order must match WTC211_ADLog: serial from nUDSerial, result flag,
            ' colour verdict, the five Zero readings, five SpanPT100, five ZeroMV, five SpanMV,
            ' then firmware and software versions.
            frmADLogger.WTC211_ADLog(CInt(nUDSerial.Value), resp, boo_link, pintTemp0, pintTemp1, pintTemp2, pintTemp3, pintTemp4, _
                                   pintPt_100c0, pintPt_100c1, pintPt_100c2, pintPt_100c3, pintPt_100c4, pintZero_MVC0, _
                                   pintZero_MVC1, pintZero_MVC2, pintZero_MVC3, pintZero_MVC4, pintSpan_MVC0, pintSpan_MVC1, _
                                   pintSpan_MVC2, pintSpan_MVC3, pintSpan_MVC4, firmwareVersion, softwareversion)


        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist. The form then becomes an MDI child
    ''' of the default frmMain instance and makes sure that parent is shown.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Walks the shared command queue and, for each entry whose CommandIndex is 1701, sends its
    ''' buffer with up to gbytNumRetrans + 1 attempts while a one-step progress display is shown.
    ''' The result starts False and becomes True only after such an entry gets an accepted reply.
    ''' With no 1701 entry it returns False without touching the interface. On success it sets the 8
    ''' bit of gintOnLineStatus and calls liberarCalibração.
    ''' </summary>
    Public Function FunBln_WTC211_SendSenhaCalibrar() As Boolean

        Dim pintIn As Integer = 0
        Dim pintI As Integer = 0
        Dim pstrBufferIn As String = ""
        Dim pstrBuffer As String = ""

        On Error GoTo gestorerros

        FunBln_WTC211_SendSenhaCalibrar = False

        ' Every 1701 entry is processed, so two such entries trigger two exchanges; this function
        ' does not remove entries from the queue.
        For pintI = 0 To gAsyncCmmdSend.Length - 1
            If gAsyncCmmdSend(pintI).CommandIndex = 1701 Then
                FunBln_WTC211_SendSenhaCalibrar = False

                ' Save and reset are disabled, the calibration group is hidden and frmMain's
                ' online timer is stopped for the duration of the exchange.
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False

                Application.UseWaitCursor = True

                gbCalibracao.Visible = False
                Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                sub_SettingPartProg(1, 1)

                ' The status-bar progress bar spans 0 to 1 and is set straight to 1, so it shows
                ' one completed step for the whole exchange.
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True

                Dim larg_contprgbar As Long = 0

                sub_RxTxImg(False)
                larg_contprgbar = larg_contprgbar + 1
                sub_UpdatePrgBar(CInt(larg_contprgbar), False)
                frmMain.sbStatusBar_Panel3.Value = CInt(larg_contprgbar)

                pstrBuffer = Nothing
                pstrBuffer = gAsyncCmmdSend(pintI).Buffer

                Dim intWaitRec As Short = 0

                intWaitRec = 9
                pstrBufferIn = ""

                ' The attempt number is passed as a byte. With gbytNumRetrans = 2, attempts 1, 2
                ' and 3 are made; a short reply or a bad CRC falls through to the check below, and
                ' after attempt 3 the function returns False. A failed send or receive aborts at
                ' once with a message and no retry.
                For pintIn = 1 To gbytNumRetrans + 1

                    If MCO_FunboolEnvRecDado(CByte(pintIn), pstrBuffer, _
                    pstrBufferIn, intWaitRec) = False Then

                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    Else
                        ' Messages are pumped between attempts only when gbytTipoConexao is below
                        ' 2.
                        If gbytTipoConexao < 2 Then
                            Application.DoEvents()
                        End If

                        MCO_Sub_GeraCRC_TCP_Com(pstrBufferIn)

                        ' A reply counts only if it is longer than two characters and passes
                        ' MCO_funbool_ComparaCRC. If its second character is &HC0, the device
                        ' refused and the code of the third character is shown to the operator.
                        ' Any other value there ends the retry loop as a success.
                        If (Len(pstrBufferIn) > 2) Then
                            If (MCO_funbool_ComparaCRC(pstrBufferIn)) Then
                                If Asc(Mid(pstrBufferIn, 2, 1)) <> &HC0S Then
                                    Exit For
                                ElseIf Asc(Mid(pstrBufferIn, 2, 1)) = &HC0S Then
                                    MsgBox(GetStrings(104 + gintLanguage) & Space(1) & Asc(Mid(pstrBufferIn, 3, 1)), MsgBoxStyle.Information)
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If


                            End If
                        End If

                        ' Reached when the reply was too short or failed the CRC. On the final
                        ' attempt the progress display is closed and False returned; otherwise the
                        ' loop retries.
                        If pintIn > gbytNumRetrans Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Next


                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WTC211_SendSenhaCalibrar = True
                ' Or 8 sets that bit and keeps the others; for example, a status of 1 becomes 9.
                gintOnLineStatus = gintOnLineStatus Or 8
                liberarCalibração()
                Application.UseWaitCursor = False
            End If
        Next

        Exit Function

' Any runtime error lands here. The display is cleared and the function returns its current
' result: False, unless the error came after it was set to True.
gestorerros:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Sends one frame once and, on an accepted reply, decodes two big-endian 16-bit values into
    ''' the ByRef outputs. pintTimeOut, 2000 by default, is passed to MCO_FunboolEnvRecDado together
    ''' with False. Returns True only when the reply passes the length and CRC checks and its second
    ''' character is not &amp;HC0; otherwise the outputs keep the caller's values.
    ''' </summary>
    Public Function FunBln_WTC211_Calibrar(ByVal pstrBuffer As String, _
                                    ByRef pintBufferIn As Integer, _
                                    ByRef pintBufferInAD As Integer, _
                                    Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim pintIn As Integer = 0
        Dim pstrBufferIn As String = ""

        FunBln_WTC211_Calibrar = False

        Application.UseWaitCursor = True

        On Error GoTo gestorerros


        ' This is the same one-step progress display as in FunBln_WTC211_SendSenhaCalibrar, and
        ' every exit path below closes frmPrgBar and hides the status bar again.
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim larg_contprgbar As Long = 0

        sub_RxTxImg(False)
        larg_contprgbar = larg_contprgbar + 1
        sub_UpdatePrgBar(CInt(larg_contprgbar), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(larg_contprgbar)

        Dim intWaitRec As Short = 0

        intWaitRec = 9
        pstrBufferIn = ""

        ' The loop runs exactly once, so there are no retries here.
        For pintIn = 1 To 1
            If MCO_FunboolEnvRecDado(CByte(pintIn), pstrBuffer, _
                                        pstrBufferIn, intWaitRec, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else
                MCO_Sub_GeraCRC_TCP_Com(pstrBufferIn)

                If Len(pstrBufferIn) > 2 Then
                    If MCO_funbool_ComparaCRC(pstrBufferIn) Then
                        If Asc(Mid(pstrBufferIn, 2, 1)) <> &HC0S Then
                            ' Mid is 1-based: characters 6 and 7 form the value and characters 8
                            ' and 9 the AD reading, high byte first. For example, codes 63 and 132
                            ' give 63 * 256 + 132 = 16260.
                            pintBufferIn = Asc(Mid(pstrBufferIn, 6, 1)) * 256 + Asc(Mid(pstrBufferIn, 7, 1))
                            pintBufferInAD = Asc(Mid(pstrBufferIn, 8, 1)) * 256 + Asc(Mid(pstrBufferIn, 9, 1))
                            Exit For
                        Else
                            If (Asc(Mid(pstrBufferIn, 2, 1))) = &HC0S Then
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                    Else
                        ' A CRC mismatch shows a message and fails, while a refusal (&HC0) fails
                        ' without a message.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' Reached only when the reply was two characters or fewer, because every other
                ' path above exits. pintIn is 1 here, so the message is always shown and the
                ' function returns False.
                If pintIn > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WTC211_Calibrar = True
        Application.UseWaitCursor = False

        Exit Function

gestorerros:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Appends an entry to the shared queue rather than sending directly, and only while the 1 bit
    ''' of gintOnLineStatus is set. The frame is the device ID, "@", the two bytes of
    ''' gintSenhaCalibWTC211 high first, code 22 and two zero bytes; for example, a value of 1000
    ''' gives bytes 3 and 232. The entry is tagged 1704 with a timeout of 1000.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click

        Dim intUbound As Long = 0
        Dim pstrBuffer As String = ""

        If (gintOnLineStatus And 1) Then
            ' UBound + 1 with ReDim Preserve adds one slot and keeps the earlier entries, so the
            ' new command goes last.
            intUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To CInt(intUbound))

            pstrBuffer = Chr(gbytID) & _
                            "@" & Chr(gintSenhaCalibWTC211 \ 256) & _
                            Chr(gintSenhaCalibWTC211 Mod 256) & Chr(22) & _
                            Chr(0) & Chr(0)

            gAsyncCmmdSend(CInt(intUbound)).Buffer = pstrBuffer
            gAsyncCmmdSend(CInt(intUbound)).TimeOut = 1000
            gAsyncCmmdSend(CInt(intUbound)).CommandIndex = 1704

        End If
    End Sub

    ''' <summary>
    ''' Handles only cmdZeroC0.Click. It queues the same frame layout as cmdSalvar_Click, but with
    ''' code 1 in the fifth byte, tagged 1707 with a timeout of 1000.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC0.Click
        Dim intUbound As Long = 0
        Dim pstrBuffer As String = ""

        If (gintOnLineStatus And 1) Then
            intUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To CInt(intUbound))

            pstrBuffer = Chr(gbytID) & _
                            "@" & Chr(gintSenhaCalibWTC211 \ 256) & _
                            Chr(gintSenhaCalibWTC211 Mod 256) & Chr(1) & _
                            Chr(0) & Chr(0)

            gAsyncCmmdSend(CInt(intUbound)).Buffer = pstrBuffer
            gAsyncCmmdSend(CInt(intUbound)).TimeOut = 1000
            gAsyncCmmdSend(CInt(intUbound)).CommandIndex = 1707
        End If
    End Sub

    ''' <summary>
    ''' Shows pintValorAD in the box chosen by pintIndex (1 to 20) and colours it DefColorOK when it
    ''' lies within that group's inclusive range, else DefColorError. The text is written either
    ''' way. Indexes without a case leave every box untouched. The colours set here decide VERDE or
    ''' VERMELHO in passDataADLogger.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim intIDEqu As Integer = 0
        Dim strNomeEqu As String = ""

        Call Sub_GetIDandNomeEqui(intIDEqu, strNomeEqu)
        Dim firmwareVersion_Major As Integer = 0
        Dim firmwareVersion_Minor As Integer = 0
        Dim firmwareVersion_Build As Integer = 0

        FunGetFirmwareVersion(firmwareVersion_Major, firmwareVersion_Minor, firmwareVersion_Build)

        ' Each group of five boxes has its own range: Zero 15620–17268, SpanPT100 9543–10352,
        ' ZeroMV 45056–64512, SpanMV 16118–16507. For example, index 1 with 15619 gets
        ' DefColorError and with 15620 gets DefColorOK.
        Select Case pintIndex
            Case 1 'txtZeroC0
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    Me.txtZeroC0.BackColor = DefColorError
                Else
                    Me.txtZeroC0.BackColor = DefColorOK
                End If
                Me.txtZeroC0.Text = CStr(pintValorAD)
            Case 2 'txtZeroC1
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    Me.txtZeroC1.BackColor = DefColorError
                Else
                    Me.txtZeroC1.BackColor = DefColorOK
                End If
                Me.txtZeroC1.Text = CStr(pintValorAD)
            Case 3 'txtZeroC2
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    Me.txtZeroC2.BackColor = DefColorError
                Else
                    Me.txtZeroC2.BackColor = DefColorOK
                End If
                Me.txtZeroC2.Text = CStr(pintValorAD)
            Case 4 'txtZeroC3
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    Me.txtZeroC3.BackColor = DefColorError
                Else
                    Me.txtZeroC3.BackColor = DefColorOK
                End If
                Me.txtZeroC3.Text = CStr(pintValorAD)
            Case 5 'txtZeroC4
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    Me.txtZeroC4.BackColor = DefColorError
                Else
                    Me.txtZeroC4.BackColor = DefColorOK
                End If
                Me.txtZeroC4.Text = CStr(pintValorAD)
            Case 6 'txtSpanPT100C0
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    Me.txtSpanPT100C0.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C0.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C0.Text = CStr(pintValorAD)
            Case 7 'txtSpanPT100C1
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    Me.txtSpanPT100C1.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C1.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C1.Text = CStr(pintValorAD)
            Case 8 'txtSpanPT100C2
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    Me.txtSpanPT100C2.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C2.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C2.Text = CStr(pintValorAD)
            Case 9 'txtSpanPT100C3
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    Me.txtSpanPT100C3.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C3.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C3.Text = CStr(pintValorAD)
            Case 10 'txtSpanPT100C4
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    Me.txtSpanPT100C4.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C4.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C4.Text = CStr(pintValorAD)
            Case 11 'txtZeroMVC0
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    Me.txtZeroMVC0.BackColor = DefColorError
                Else
                    Me.txtZeroMVC0.BackColor = DefColorOK
                End If
                Me.txtZeroMVC0.Text = CStr(pintValorAD)
            Case 12 'txtZeroMVC1
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    Me.txtZeroMVC1.BackColor = DefColorError
                Else
                    Me.txtZeroMVC1.BackColor = DefColorOK
                End If
                Me.txtZeroMVC1.Text = CStr(pintValorAD)
            Case 13 'txtZeroMVC2
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    Me.txtZeroMVC2.BackColor = DefColorError
                Else
                    Me.txtZeroMVC2.BackColor = DefColorOK
                End If
                Me.txtZeroMVC2.Text = CStr(pintValorAD)
            Case 14 'txtZeroMVC3
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    Me.txtZeroMVC3.BackColor = DefColorError
                Else
                    Me.txtZeroMVC3.BackColor = DefColorOK
                End If
                Me.txtZeroMVC3.Text = CStr(pintValorAD)
            Case 15 'txtZeroMVC4
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    Me.txtZeroMVC4.BackColor = DefColorError
                Else
                    Me.txtZeroMVC4.BackColor = DefColorOK
                End If
                Me.txtZeroMVC4.Text = CStr(pintValorAD)
            ' The SpanMV window is the narrowest, 16507 − 16118 + 1 = 390 accepted values.
            Case 16 'txtSpanMVC0
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    Me.txtSpanMVC0.BackColor = DefColorError
                Else
                    Me.txtSpanMVC0.BackColor = DefColorOK
                End If
                Me.txtSpanMVC0.Text = CStr(pintValorAD)
            Case 17 'txtSpanMVC1
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    Me.txtSpanMVC1.BackColor = DefColorError
                Else
                    Me.txtSpanMVC1.BackColor = DefColorOK
                End If
                Me.txtSpanMVC1.Text = CStr(pintValorAD)
            Case 18 'txtSpanMVC2
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    Me.txtSpanMVC2.BackColor = DefColorError
                Else
                    Me.txtSpanMVC2.BackColor = DefColorOK
                End If
                Me.txtSpanMVC2.Text = CStr(pintValorAD)
            Case 19 'txtSpanMVC3
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    Me.txtSpanMVC3.BackColor = DefColorError
                Else
                    Me.txtSpanMVC3.BackColor = DefColorOK
                End If
                Me.txtSpanMVC3.Text = CStr(pintValorAD)
            Case 20 'txtSpanMVC4
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    Me.txtSpanMVC4.BackColor = DefColorError
                Else
                    Me.txtSpanMVC4.BackColor = DefColorOK
                End If
                Me.txtSpanMVC4.Text = CStr(pintValorAD)
            ' Values of 32768 and above are read as negative 16-bit numbers; for example, 65535
            ' becomes (65536 − 65535) * −1 = −1.
            Case 66
                If (pintValorAD >= 32768) Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
        End Select

    End Sub

End Class
