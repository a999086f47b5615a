' Lets an operator calibrate a WUC711-family device and reports results back to the form.
' Sub_InicializaForm lays out the tabs and channel boxes for the detected equipment, and
' Sub_AtualizaLinguafrmGeneralCalibration sets every caption from GetStrings using the
' gintLanguage offset. cmdSendPasswordCal does not talk to the device; it only appends a password
' frame to the shared gAsyncCmmdSend queue. The two FunBln_ functions block while
' MCO_FunboolEnvRecDado performs one send/receive, check the reply's CRC, and decode bytes 6 to 9
' into ByRef outputs. Shared state is the gintOnLineStatus bit mask, gintSenhaCalibWUI211,
' frmPrgBar and frmMain's status bar panel, which each exchange shows and must hide again on every
' exit.
Option Compare Text
Option Strict Off
Option Explicit On

Imports MSWinsockLib
Imports System.Threading


Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks the password and encodes it into two bytes. It records the password in
    ''' gintSenhaCalibWUI211 and queues one frame for the asynchronous sender. On any rejection the
    ''' global is reset to 0 and nothing is queued.
    ''' </summary>
    Private Sub cmdSendPasswordCal()

        Dim Pass As Integer
        Dim tmpBuffer As String = ""


        ' While the communication poll is busy, a message is shown and the queue is left
        ' untouched.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        ' Bit 1 of gintOnLineStatus must be set; otherwise the sub exits with no message.
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        Dim tmpSize As Integer = 0
        Dim Senha As String
        Dim strsenha2 As String = ""

        Call getPassword(Senha)
        If IsNumeric(Senha) Then
            ' CDbl makes the comparison work for any numeric text, even huge values, without an
            ' Integer overflow. The 0..32767 range keeps the high byte at 127 or below. With
            ' Option Strict Off, a decimal such as "12.7" passes and is rounded by the Integer
            ' assignment to 13.
            If CDbl(Senha) <= System.Int16.MaxValue And CDbl(Senha) >= 0 Then
                Pass = Senha
                ' The password is sent high byte first. For example, 1000 gives 1000 \ 256 = 3 and
                ' 1000 Mod 256 = 232, so the two characters are Chr(3) & Chr(232).
                strsenha2 = Chr(Pass \ 256) & Chr(Pass Mod 256)
                gintSenhaCalibWUI211 = Pass
            Else
                gintSenhaCalibWUI211 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Senha = String.Empty
                Exit Sub
            End If
        Else
            gintSenhaCalibWUI211 = 0
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Senha = String.Empty
            Exit Sub
        End If

        ' Grows the queue by one slot. UBound raises an error if gAsyncCmmdSend has never been
        ' dimensioned, so it must already be allocated.
        tmpSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(tmpSize)

        ' The frame is seven characters: the device ID byte, "@", the two password bytes, then
        ' three NUL bytes.
        tmpBuffer = Chr(gbytID) & "@" & strsenha2 & vbNullChar & vbNullChar & vbNullChar

        gAsyncCmmdSend(tmpSize).Buffer = tmpBuffer
        gAsyncCmmdSend(tmpSize).TimeOut = 1000
        ' TimeOut and CommandIndex are read by whatever drains gAsyncCmmdSend; CommandIndex 16
        ' identifies this frame there.
        gAsyncCmmdSend(tmpSize).CommandIndex = 16
    End Sub
    
    ''' <summary>
    ''' Runs on close. It re-enables the calibration menu entry and clears bits 8 and 64 of
    ''' gintOnLineStatus, leaving other bits as they are; for example, 77 becomes 5. It also drops
    ''' the global form reference.
    ''' </summary>
    Private Sub frmGeneralCalibration_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        gintOnLineStatus = gintOnLineStatus And Not 8
        gintOnLineStatus = gintOnLineStatus And Not 64

        frmGeneralCalibration = Nothing

    End Sub
    
    ''' <summary>
    ''' Every caption comes from GetStrings(base + gintLanguage), so the language is selected by an
    ''' offset added to each base index. Fixed suffixes such as " 20mA - C1" are appended
    ''' untranslated.
    ''' </summary>
    Public Sub Sub_AtualizaLinguafrmGeneralCalibration()

        cmdSalvar.Text = GetStrings(36 + gintLanguage)
        cmdResetCalib.Text = GetStrings(235 + gintLanguage)
        cmdOk.Text = GetStrings(3 + gintLanguage)


        gbCalibracao.Text = GetStrings(236 + gintLanguage)
        tabGeral.Text = GetStrings(237 + gintLanguage)
        tabCorrente.Text = GetStrings(238 + gintLanguage)
        tabPT100_1.Text = "PT100"
        tabArquivo.Text = GetStrings(239 + gintLanguage)


        gbEscala.Text = GetStrings(240 + gintLanguage)
        gbSaidaAnalogica.Text = GetStrings(241 + gintLanguage)
        gbTRefAD.Text = GetStrings(242 + gintLanguage)
        gbTemp.Text = GetStrings(243 + gintLanguage)

        gbEscalaCorrente20mV.Text = GetStrings(244 + gintLanguage) & " Corrente 20mA"
        gbEscala5V.Text = GetStrings(244 + gintLanguage) & " 5V"
        gbEscala10V.Text = GetStrings(244 + gintLanguage) & " 10 V"

        gbEscalaCorrente20mV_C1.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C1"
        gbEscalaCorrente20mV_C2.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C2"
        gbEscalaCorrente20mV_C3.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C3"
        gbEscalaCorrente20mV_C4.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C4"
        gbEscalaCorrente20mV_C5.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C5"
        gbEscalaCorrente20mV_C6.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C6"
        gbEscalaCorrente20mV_C7.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C7"
        gbEscalaCorrente20mV_C8.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C8"

        gbEscalaCorrente20mV_C9.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C9"
        gbEscalaCorrente20mV_C10.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C10"
        gbEscalaCorrente20mV_C11.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C11"
        gbEscalaCorrente20mV_C12.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C12"
        gbEscalaCorrente20mV_C13.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C13"
        gbEscalaCorrente20mV_C14.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C14"
        gbEscalaCorrente20mV_C15.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C15"
        gbEscalaCorrente20mV_C16.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C16"

        cmdSpanCorrente_20mA_C1.Text = "Span"
        cmdSpanCorrente_20mA_C2.Text = "Span"
        cmdSpanCorrente_20mA_C3.Text = "Span"
        cmdSpanCorrente_20mA_C4.Text = "Span"
        cmdSpanCorrente_20mA_C5.Text = "Span"
        cmdSpanCorrente_20mA_C6.Text = "Span"
        cmdSpanCorrente_20mA_C7.Text = "Span"
        cmdSpanCorrente_20mA_C8.Text = "Span"

        cmdSpanCorrente_20mA_C9.Text = "Span"
        cmdSpanCorrente_20mA_C10.Text = "Span"
        cmdSpanCorrente_20mA_C11.Text = "Span"
        cmdSpanCorrente_20mA_C12.Text = "Span"
        cmdSpanCorrente_20mA_C13.Text = "Span"
        cmdSpanCorrente_20mA_C14.Text = "Span"
        cmdSpanCorrente_20mA_C15.Text = "Span"
        cmdSpanCorrente_20mA_C16.Text = "Span"


        gbZeroPT100_C1.Text = GetStrings(244 + gintLanguage) & " PT-100"
        cmdZeroPT100_C1.Text = "Zero"
        cmdSpanPT100_1_Linha.Text = "Span"
        cmdCorrentePT100_C1.Text = GetStrings(78 + gintLanguage)


        gbArquivo.Text = GetStrings(245 + gintLanguage)
        cmdAbrir.Text = GetStrings(34 + gintLanguage)
        cmdDownload.Text = GetStrings(85 + gintLanguage)
        lblTam.Text = GetStrings(246 + gintLanguage) & " (Bytes)"
        lblArquivoCriado.Text = GetStrings(247 + gintLanguage)
        lblArquivoMod.Text = GetStrings(248 + gintLanguage)
        lblArquiAcess.Text = GetStrings(249 + gintLanguage)

        Dim lngIDEqui As Integer
        Dim strNomeEqui As String = ""

        Sub_GetIDandNomeEqui(lngIDEqui, strNomeEqui)

        ' The title gets a model suffix only for IDs 1, 2, 5, 6 and 26. IDs 3, 4 and any other
        ' value leave Me.Text as it was, for example the " WUC711" title set during
        ' initialisation.
        Select Case lngIDEqui
            Case 1
                Me.Text = GetStrings(236 + gintLanguage) & " WUI211/V1"
            Case 2
                Me.Text = GetStrings(236 + gintLanguage) & " WUC711/V1"
            Case 5
                Me.Text = GetStrings(236 + gintLanguage) & " WUI211-16/V2"
            Case 6
                Me.Text = GetStrings(236 + gintLanguage) & " WUI211/V2"
            Case 26
                Me.Text = GetStrings(236 + gintLanguage) & " WUC712/V1"
            Case 3
            Case 4
        End Select

    End Sub

    ''' <summary>
    ''' Builds the layout for the connected equipment. It reorders the tabs, registers the 16
    ''' current-channel group boxes and fills the PT100 grid with one row per channel. It then hides
    ''' the analog-output and temperature boxes for IDs 2 and 26 and picks the PT-100 line-scale
    ''' caption from the firmware version.
    ''' </summary>
    Private Sub Sub_InicializaForm()

        Dim lngIDEqui As Integer
        Dim strNomeEqui As String = ""

        Sub_GetIDandNomeEqui(lngIDEqui, strNomeEqui)


        Dim shortTotTab As Short
        Dim iFor As Short


        shortTotTab = tabCalibracao.TabPages.Count

        iFor = 0

        ' After the four tabs are removed and re-added, they sit at the end of tabCalibracao in
        ' the order Geral, Corrente, PT100, Arquivo.
        tabCalibracao.TabPages.Remove(tabGeral)
        tabCalibracao.TabPages.Remove(tabCorrente)
        tabCalibracao.TabPages.Remove(tabPT100_1)
        tabCalibracao.TabPages.Remove(tabArquivo)


        ReDim fArraygbBoxPT100(15)
        ReDim fArraygbBoxCorrente(15)


        ' Index 0 to 15 maps to channels C1 to C16. Other code that walks fArraygbBoxCorrente
        ' relies on this order.
        fArraygbBoxCorrente(0) = gbEscalaCorrente20mV_C1
        fArraygbBoxCorrente(1) = gbEscalaCorrente20mV_C2
        fArraygbBoxCorrente(2) = gbEscalaCorrente20mV_C3
        fArraygbBoxCorrente(3) = gbEscalaCorrente20mV_C4
        fArraygbBoxCorrente(4) = gbEscalaCorrente20mV_C5
        fArraygbBoxCorrente(5) = gbEscalaCorrente20mV_C6
        fArraygbBoxCorrente(6) = gbEscalaCorrente20mV_C7
        fArraygbBoxCorrente(7) = gbEscalaCorrente20mV_C8

        fArraygbBoxCorrente(8) = gbEscalaCorrente20mV_C9
        fArraygbBoxCorrente(9) = gbEscalaCorrente20mV_C10
        fArraygbBoxCorrente(10) = gbEscalaCorrente20mV_C11
        fArraygbBoxCorrente(11) = gbEscalaCorrente20mV_C12
        fArraygbBoxCorrente(12) = gbEscalaCorrente20mV_C13
        fArraygbBoxCorrente(13) = gbEscalaCorrente20mV_C14
        fArraygbBoxCorrente(14) = gbEscalaCorrente20mV_C15
        fArraygbBoxCorrente(15) = gbEscalaCorrente20mV_C16

        For iFor = 0 To fArraygbBoxCorrente.Length - 1
            fArraygbBoxCorrente(iFor).Visible = False
        Next iFor

        Me.Text = GetStrings(236 + gintLanguage) & " WUC711"

        tabCalibracao.TabPages.Add(tabGeral)
        tabCalibracao.TabPages.Add(tabCorrente)
        tabCalibracao.TabPages.Add(tabPT100_1)
        tabCalibracao.TabPages.Add(tabArquivo)


        gbEscala44mV.Text = "Escala 35mV"
        gbEscala88mV.Text = "Escala 75mV"
        gbEscalaCorrente20mV.Visible = False
        gbTemp.Visible = True

        Dim shortCount As Short

        ' Each box was hidden in the loop above and is made visible again here, so all 16 channel
        ' boxes end up shown.
        For shortCount = 0 To fArraygbBoxCorrente.Length - 1
            fArraygbBoxCorrente(shortCount).Visible = True
        Next shortCount

        ' The loop runs from 1 to 16 to match the box count, adding rows "Canal 1" to "Canal 16"
        ' with an empty second cell.
        For shortCount = 1 To fArraygbBoxCorrente.Length
            Dim strRow(1) As String
            strRow(0) = "Canal " & shortCount
            strRow(1) = ""
            dgPT100_Canais.Rows.Add(strRow)
        Next shortCount

        lbl88_75mV.Text = "75mV"
        lbl44_35mV.Text = "35mV"

        ' For IDs 2 and 26 this overrides the gbTemp.Visible = True set earlier, so the
        ' temperature box ends hidden for those models.
        If lngIDEqui = 2 Or lngIDEqui = 26 Then
            gbSaidaAnalogica.Visible = False
            gbTRefAD.Visible = False
            gbTemp.Visible = False
        Else
            gbSaidaAnalogica.Visible = True
            gbTRefAD.Visible = True
            gbTemp.Visible = True
        End If
        Dim cCol As DataGridViewColumn


        ' Sorting is disabled so that grid row n always stays channel n.
        For Each cCol In dgPT100_Canais.Columns
            cCol.SortMode = DataGridViewColumnSortMode.NotSortable
        Next cCol

        Dim intVerMajor As Integer
        Dim intVerMinor As Integer
        Dim intVerRevision As Integer
        Dim blnVerOK As Boolean

        blnVerOK = FunGetFirmwareVersion(intVerMajor, intVerMinor, intVerRevision)

        ' The version is compared as a whole: 1.2 and above, 2.0 included, get the 150 mV label.
        If (intVerMajor > 1) Or ((intVerMajor = 1) And (intVerMinor >= 2)) Then
            gbSpanPT100Linha.Text = "Escala PT-100 150 mV - Linha"
        Else
            gbSpanPT100Linha.Text = "Escala PT-100 35 mV - Linha"
        End If

        ' The PT100 current sub-tab is removed on every initialisation, so it is never shown by
        ' this form.
        tabPT100.TabPages.Remove(tabCorrentePT100)

    End Sub

    
    ''' <summary>
    ''' Save and reset start disabled. The form is given a fixed size regardless of the designer
    ''' size.
    ''' </summary>
    Private Sub frmGeneralCalibration_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Me.Size = New Size(891, 646)

    End Sub

    ''' <summary>
    ''' Sends pstrBuffer once and reads the reply. The four bytes at reply positions 6 to 9 go into
    ''' bytDataIn(0..3) in that order, are converted to a Single, and are scaled by 1000; a
    ''' converted 0.035 is returned as 35. It returns True only when the loop completes without an
    ''' early return.
    ''' </summary>
    Public Function FunBln_WUI211_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean


        Dim lngcontI As Long
        Dim blnReturn As Boolean
        Dim blnNewConnection As Boolean
        Dim intcontTentativas As Integer
        Dim strBuffer As String
        Dim lngTimeOut As Long
        Dim strSendData As String
        Dim strHeader As String
        Dim strReceiveData As String
        Dim lngInit As Long
        Dim lngCurrent As Long
        Dim blnTimeOut As Boolean

        Dim bytDataIn(3) As Byte


        Dim shortCount As Short
        Dim shortValue As Short
        Dim intbuffer As Integer
        Dim intbuffer1 As Integer
        Dim strBufferOutRead As String
        Dim blnRetorno As Boolean

        blnReturn = False
        intcontTentativas = 0

        strBufferOutRead = ""
        strSendData = ""
        strReceiveData = ""
        strHeader = ""

        ' The wait cursor, frmPrgBar and status bar panel opened here are closed on each return
        ' path below, including ERROR_TRAP.
        Application.UseWaitCursor = True

        On Error GoTo ERROR_TRAP

        frmPrgBar.Show()
        sub_EnableImg(True)

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        ' The progress range is 0 to 1 because exactly one exchange is made.
        sub_SettingPartProg(1, 1)

        With frmMain

            .sbStatusBar_Panel3.Minimum = 0
            .sbStatusBar_Panel3.Maximum = 1
            .sbStatusBar_Panel3.Visible = True


        End With

        lngInit = 0
        sub_RxTxImg(False)

        lngInit = lngInit + 1
        sub_UpdatePrgBar(lngInit, False)
        frmMain.sbStatusBar_Panel3.Value = lngInit

        shortValue = 0
        intbuffer1 = 0

        shortValue = 9

        strBufferOutRead = ""
        ' The loop runs once, with shortCount = 1. Both Exit For and falling through lead to the
        ' success path.
        For shortCount = 1 To 1

            intbuffer = 0
            intbuffer1 = 0

            blnRetorno = MCO_FunboolEnvRecDado(shortCount, pstrBuffer, strBufferOutRead, shortValue, False, pintTimeOut)

            If blnRetorno = False Then

                frmPrgBar.Close()

                Application.UseWaitCursor = False

                frmMain.sbStatusBar_Panel3.Visible = False

                Return blnReturn

            End If

            ' For gbytTipoConexao values below 2, pending window messages are processed before the
            ' reply is checked.
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If


            Call MCO_Sub_GeraCRC_TCP_Com(strBufferOutRead)
            ' A reply of two characters or fewer fails with message 99. shortCount is always 1
            ' here, so the inner test always holds.
            If Len(strBufferOutRead) > 2 Then

                If MCO_funbool_ComparaCRC(strBufferOutRead) = True Then

                    ' A second reply byte of 192 is treated as a failure reply. Any other value
                    ' means the data bytes are read.
                    If Not Asc(Mid$(strBufferOutRead, 2, 1)) = 192 Then

                        bytDataIn(0) = Asc(Mid$(strBufferOutRead, 6, 1))
                        bytDataIn(1) = Asc(Mid$(strBufferOutRead, 7, 1))
                        bytDataIn(2) = Asc(Mid$(strBufferOutRead, 8, 1))
                        bytDataIn(3) = Asc(Mid$(strBufferOutRead, 9, 1))


                        blnRetorno = FunBln_Convert_4BytesToFloat(bytDataIn, psngValue)

                        psngValue = psngValue * 1000

                        Exit For

                    Else

                        ' Reached only when byte 2 is 192, so this test always holds; it returns
                        ' False without showing a message.
                        If Asc(Mid$(strBufferOutRead, 2, 1)) = 192 Then

                            Application.UseWaitCursor = False

                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False
                            Return blnReturn
                        End If


                    End If

                Else

                    ' A CRC mismatch shows message 106 and returns False.
                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)

                    Application.UseWaitCursor = False

                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Return blnReturn

                End If

            Else

                If shortCount > 0 Then

                    MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False

                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Return blnReturn
                End If

            End If

        Next

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        blnReturn = True
        Application.UseWaitCursor = False
        Return blnReturn

' Any runtime error after On Error lands here. blnReturn is still False unless the error occurs
' after it was set to True.
ERROR_TRAP:

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Return blnReturn

    End Function


    ''' <summary>
    ''' Performs the same single exchange as FunBln_WUI211_CalibrarFloat but decodes two unsigned
    ''' 16-bit values, high byte first. Bytes 6–7 go into pintBufferIn and bytes 8–9 into
    ''' pintBufferInAD. After a successful reading, the AD logger is fed when a database path is
    ''' set.
    ''' </summary>
    Public Function FunBln_WUI211_WUC711_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean


        Dim lngcontI As Long
        Dim blnReturn As Boolean
        Dim blnNewConnection As Boolean
        Dim intcontTentativas As Integer
        Dim strBuffer As String
        Dim lngTimeOut As Long
        Dim strSendData As String
        Dim strHeader As String
        Dim strReceiveData As String
        Dim lngInit As Long
        Dim lngCurrent As Long
        Dim blnTimeOut As Boolean

        Dim shortCount As Short
        Dim shortValue As Short
        Dim intbuffer As Integer
        Dim intbuffer1 As Integer
        Dim strBufferOutRead As String
        Dim blnRetorno As Boolean

        blnReturn = False
        intcontTentativas = 0

        strBufferOutRead = ""
        strBuffer = ""
        strSendData = ""
        strReceiveData = ""
        strHeader = ""

        Application.UseWaitCursor = True

        On Error GoTo ERROR_TRAP

        frmPrgBar.Show()
        sub_EnableImg(True)

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        sub_SettingPartProg(1, 1)

        With frmMain

            .sbStatusBar_Panel3.Minimum = 0
            .sbStatusBar_Panel3.Maximum = 1
            .sbStatusBar_Panel3.Visible = True


        End With

        lngInit = 0
        sub_RxTxImg(False)

        lngInit = lngInit + 1
        sub_UpdatePrgBar(lngInit, False)
        frmMain.sbStatusBar_Panel3.Value = lngInit

        shortValue = 0
        intbuffer = 0
        intbuffer1 = 0

        shortValue = 9

        strBufferOutRead = ""
        For shortCount = 1 To 1

            intbuffer = 0
            intbuffer1 = 0

            blnRetorno = MCO_FunboolEnvRecDado(shortCount, pstrBuffer, strBufferOutRead, shortValue, False, pintTimeOut)

            If blnRetorno = False Then

                frmPrgBar.Close()

                Application.UseWaitCursor = False

                frmMain.sbStatusBar_Panel3.Visible = False

                Return blnReturn

            End If

            ' As in the float variant, the reply goes through MCO_Sub_GeraCRC_TCP_Com before the
            ' length and CRC checks.
            Call MCO_Sub_GeraCRC_TCP_Com(strBufferOutRead)
            If Len(strBufferOutRead) > 2 Then

                If MCO_funbool_ComparaCRC(strBufferOutRead) = True Then

                    If Not Asc(Mid$(strBufferOutRead, 2, 1)) = 192 Then

                        ' For example, bytes &H01 and &HF4 give 1 * 256 + 244 = 500. Values range
                        ' from 0 to 65535.
                        pintBufferIn = Asc(Mid$(strBufferOutRead, 6, 1)) * &H100 + Asc(Mid$(strBufferOutRead, 7, 1))

                        pintBufferInAD = Asc(Mid$(strBufferOutRead, 8, 1)) * &H100 + Asc(Mid$(strBufferOutRead, 9, 1))

                        Exit For

                    Else

                        ' Only byte 2 equal to 192 reaches this branch, so it returns False with
                        ' no message.
                        If Asc(Mid$(strBufferOutRead, 2, 1)) = 192 Then

                            Application.UseWaitCursor = False

                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False
                            Return blnReturn
                        End If


                    End If

                Else

                    ' A CRC mismatch shows message 106 and returns False with both outputs
                    ' unchanged.
                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)

                    Application.UseWaitCursor = False

                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Return blnReturn

                End If

            Else

                If shortCount > 0 Then

                    ' A reply of two characters or fewer fails with message 99.
                    MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False

                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Return blnReturn
                End If

            End If

        Next

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        blnReturn = True
        Application.UseWaitCursor = False

        ' The logger call comes after blnReturn is set to True and the UI is restored. An error
        ' inside it goes to ERROR_TRAP with the reading already counted as good.
        If strADLogDBPath <> "" Then

            passDataADLogger()

        End If

        Return blnReturn

ERROR_TRAP:

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False
        ' Only the AD logger fails after the reading; its error is shown and the reading still counts.
        If blnReturn Then MsgBox(Err.Description, MsgBoxStyle.Information)
        Return blnReturn

    End Function

  
End Class
