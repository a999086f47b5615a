' Runs the calibration screen for a connected device: it exchanges framed messages through
' Mod_Comm calls and decodes their replies. FunBln_WUC211_SendSenhaCalibrar sends a queued command
' and, once it is accepted, sets bit 8 of gintOnLineStatus and calls liberarCalibração. Closing
' the form clears that bit and strips the calibration entries from frmMain's menu.
' FunBln_WUC211_CalibrarFloat sends a caller-built buffer and decodes a four-byte value from the
' reply. Both methods show frmPrgBar and a status-bar panel, and each exit path closes them and
' clears the wait cursor.
Imports Garravel.Mod_General
Imports Garravel.Mod_Comm
Partial Public Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    ''' <summary>
    ''' Opens as an MDI child of frmMain and makes sure frmMain itself is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub
    Private Sub frmWUC211_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Retira os procedimentos de calibração do menu
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True)
        ' Clears only bit 8 of gintOnLineStatus and leaves the other bits as they were;
        ' FunBln_WUC211_SendSenhaCalibrar sets this bit.
        gintOnLineStatus = gintOnLineStatus And (Not 8)
    End Sub
    ''' <summary>
    ''' Save and reset start disabled and both default-value fields start in the error colour, so
    ''' nothing can be saved until the screen is unlocked.
    ''' </summary>
    Private Sub frmWUC211_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmdSalvar.Enabled = False
        Me.cmdResetCalib.Enabled = False
        Me.Size = New Size(818, 613)
        Me.txtDefaultCalSent.BackColor = DefColorError
        Me.txtDefaultModSent.BackColor = DefColorError
        Dim strTela As String
        Dim intTipo As Integer
        strTela = ""
        intTipo = 0
        ' intTipo and strTela start as 0 and empty; the caption and the gbSA2 visibility below are
        ' read from them after this call.
        Sub_GetIDandNomeEqui(intTipo, strTela)
        Me.Text = "Calibração " & strTela
        ' Only device type 25 shows the extra gbSA2 group; for every other type it keeps its
        ' designer visibility.
        If intTipo = 25 Then
            Me.gbSA2.Visible = True
        End If
    End Sub

#End Region
#Region "Communication"
    ''' <summary>
    ''' Sends pstrBuffer once and returns True only when a reply passes the CRC check and its second
    ''' byte is not 192, with the decoded value in psngValue. A rejected, short or unreadable reply
    ''' returns False and leaves psngValue unchanged.
    ''' </summary>
    Public Function FunBln_WUC211_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim i As Integer
        Dim booErro As Boolean
        Dim bytbloco(3) As Byte
        Dim strMsgErrorCmd As String
        Dim strMsgErroPort As String
        Dim strMsgAtencao As String
        Dim strMsgOnLine As String
        i = 0
        booErro = False
        strMsgErrorCmd = ""
        strMsgErroPort = ""
        strMsgAtencao = ""
        strMsgOnLine = ""
        FunBln_WUC211_CalibrarFloat = False
        System.Windows.Forms.Application.UseWaitCursor = True
        Dim lngStep As Long
        Dim intLenCmmd As Short
        Dim intLenAnsw As Integer
        ' Any runtime error after this point jumps to the handler at the end, which tidies the UI
        ' and returns the False set just above.
        On Error GoTo trata_erro_LeCalibracao523
        Call frmPrgBar.Show()
        Call sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        ' The progress bar and status panel both run over a single step, because only one exchange
        ' is made.
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lngStep = 0
        Call sub_RxTxImg(False)
        lngStep = lngStep + 1
        Call sub_UpdatePrgBar(lngStep)
        frmMain.sbStatusBar_Panel3.Value = lngStep
        intLenCmmd = 0
        intLenAnsw = 0

        intLenCmmd = 9
        strMsgAtencao = ""
        ' The loop runs exactly once, so a failed exchange is never retried here.
        For i = 1 To 1
            booErro = MCO_FunboolEnvRecDado(i, pstrBuffer, strMsgAtencao, intLenCmmd, False, pintTimeOut)
            If Not booErro Then
                Call frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            ' For connection types below 2, pending UI messages are processed before the reply is
            ' checked.
            If gbytTipoConexao < 2 Then System.Windows.Forms.Application.DoEvents()
            Call MCO_Sub_GeraCRC_TCP_Com(strMsgAtencao)
            If Len(strMsgAtencao) > 2 Then
                If MCO_funbool_ComparaCRC(strMsgAtencao) Then
                    ' A second byte of 192 marks a rejected reply; it exits with False and shows
                    ' no message.
                    If Asc(Mid$(strMsgAtencao, 2, 1)) <> 192 Then
                        ' Characters 5 to 8 are loaded in reverse order: the fifth goes into
                        ' bytbloco(3) and the eighth into bytbloco(0), before conversion to
                        ' Single.
                        bytbloco(3) = Asc(Mid$(strMsgAtencao, 5, 1))
                        bytbloco(2) = Asc(Mid$(strMsgAtencao, 6, 1))
                        bytbloco(1) = Asc(Mid$(strMsgAtencao, 7, 1))
                        bytbloco(0) = Asc(Mid$(strMsgAtencao, 8, 1))
                        Call FunBln_Convert_4BytesToFloat(bytbloco, psngValue)
                        Exit For
                    ElseIf Asc(Mid$(strMsgAtencao, 2, 1)) = 192 Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    ' The message text is looked up by a base index plus gintLanguage, so each
                    ' language has its own block of strings.
                    Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Call frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            ' This point is reached only when the reply is two characters or shorter, since every
            ' longer reply has already left the loop or the function.
            If i > 0 Then
                Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                System.Windows.Forms.Application.UseWaitCursor = False
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC211_CalibrarFloat = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
Trata_Erro_LeCalibracao523:
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
    End Function
    ''' <summary>
    ''' Returns False at once if no queued command has CommandIndex 1205. Otherwise it sends each
    ''' matching entry and unlocks calibration on acceptance.
    ''' </summary>
    Public Function FunBln_WUC211_SendSenhaCalibrar() As Boolean
        Dim booErro As Boolean
        Dim intValuePar As Integer
        Dim intTipoEquiPar As Integer
        Dim intKpar As Integer
        Dim intPar As Integer
        Dim CommandSetoff As Integer
        Dim bytNumRetrans As Integer
        Dim x As Integer
        Dim strMsgErrorCmd As String
        Dim strMsgErroPort As String
        Dim strMsgAtencao As String
        Dim strMsgOnLine As String
        booErro = False
        intValuePar = 0
        intKpar = 0
        intPar = 0
        CommandSetoff = 0
        intTipoEquiPar = 0
        bytNumRetrans = 0
        x = 0
        strMsgErrorCmd = ""
        strMsgErroPort = ""
        strMsgAtencao = ""
        strMsgOnLine = ""
        On Error GoTo Trata_Erro_SendSenhaCalib
        FunBln_WUC211_SendSenhaCalibrar = False
        For x = 0 To gAsyncCmmdSend.Length - 1
            If gAsyncCmmdSend(x).CommandIndex = 1205 Then
                FunBln_WUC211_SendSenhaCalibrar = False
                Me.cmdSalvar.Enabled = False
                Me.cmdResetCalib.Enabled = False
                System.Windows.Forms.Application.UseWaitCursor = True
                gbCalibracao.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False
                Call frmPrgBar.Show()
                Call sub_EnableImg(True)
                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With
                Call sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                Dim lngStep As Long
                Dim intLenCmmd As Short
                Dim intLenAnsw As Integer

                lngStep = 0
                Call sub_RxTxImg(False)
                lngStep = lngStep + 1
                Call sub_UpdatePrgBar(lngStep)
                frmMain.sbStatusBar_Panel3.Value = lngStep

                strMsgAtencao = Nothing
                ' Here strMsgAtencao carries the outgoing buffer taken from the queue, and
                ' strMsgErrorCmd is then checked as the reply.
                strMsgAtencao = gAsyncCmmdSend(x).Buffer
                intLenCmmd = 0
                intLenAnsw = 0

                intLenCmmd = 9
                strMsgErrorCmd = ""
                ' Allows gbytNumRetrans + 1 attempts; for example, a value of 2 gives attempts 1,
                ' 2 and 3.
                For intKpar = 1 To gbytNumRetrans + 1
                    ' A failed send or receive ends at once with a critical message, without using
                    ' the remaining attempts.
                    booErro = MCO_FunboolEnvRecDado(intKpar, strMsgAtencao, strMsgErrorCmd, intLenCmmd, False, 10)
                    If Not booErro Then
                        Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                        Call frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    If gbytTipoConexao < 2 Then System.Windows.Forms.Application.DoEvents()
                    Call MCO_Sub_GeraCRC_TCP_Com(strMsgErrorCmd)
                    If Len(strMsgErrorCmd) > 2 Then
                        If MCO_funbool_ComparaCRC(strMsgErrorCmd) Then
                            ' Any valid reply whose second byte is not 192 counts as acceptance
                            ' and stops retrying.
                            If Asc(Mid$(strMsgErrorCmd, 2, 1)) <> 192 Then
                                Exit For
                            ElseIf Asc(Mid$(strMsgErrorCmd, 2, 1)) = 192 Then
                                ' The shown reason is the numeric value of the reply's third
                                ' character.
                                Call MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(strMsgErrorCmd, 3, 1)), MsgBoxStyle.Information)
                                System.Windows.Forms.Application.UseWaitCursor = False
                                Call frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function
                            End If
                        Else
                        End If
                    End If
                    ' Only true on the final attempt, so a reply that is short or fails its CRC
                    ' leads to another attempt until the count runs out, then returns False with
                    ' no message.
                    If intKpar > gbytNumRetrans Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function
                    End If
                Next
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WUC211_SendSenhaCalibrar = True
                ' Sets bit 8 of gintOnLineStatus, the bit the FormClosed handler clears.
                gintOnLineStatus = gintOnLineStatus Or 8
                Call liberarCalibração()
                System.Windows.Forms.Application.UseWaitCursor = False
            End If
        Next

        Exit Function
' Closes the progress display and returns False, since the function result was not set to True
' before the error.
Trata_Erro_SendSenhaCalib:
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

    End Function

#End Region

End Class
