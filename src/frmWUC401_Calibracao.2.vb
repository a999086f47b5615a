' Lets the user unlock and view calibration on a WUC401 device. The password routine checks the
' entered password, packs it into a command frame with index 304 and appends it to the shared
' queue gAsyncCmmdSend. FunBln_WUC401_SendSenhaCalibrar then sends each queued 304 frame through
' frmMain's serial helpers, retrying when there is no reply and checking the reply's CRC. On
' success it sets bit 8 of gintOnLineStatus and calls liberarCalibração. funBlnUpdateRegCalib
' refills the grid from the equipment's Modbus table, and closing the form clears bit 64 of
' gintOnLineStatus.
Option Strict Off
Option Explicit On

Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

	Private fstrNumSaida As String = ""

	Private Sub frmWUC401_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Passes True only for the calibration menu entry and Nothing for every other argument, so
        ' the menu and toolbar change when this form closes.
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Clears only bit 64 and leaves the other status flags as they are.
        gintOnLineStatus = gintOnLineStatus And (Not 64)

	End Sub

	Function funBlnUpdateRegCalib() As Boolean
		Dim sSQL As String
		Dim strEquipName As String = ""
		Dim rdoSaidas As DAO.Recordset
		Dim lngQtdeSaidas As Integer
		Dim intID As Integer
		Dim lngLoopSaidas As Integer
		Dim lngEnderecoSaida As Integer
		Dim sinValorSaida As Single
		Dim row As String()

		funBlnUpdateRegCalib = False
		intID = 0
		Call Sub_GetIDandNomeEqui(intID, strEquipName)
		dgCalibSaidas.Rows.Clear()

        ' The table name is built from the equipment name. Only rows with Pertence = -1 (Access
        ' True) are read, in Offset order.
        sSQL = "SELECT * FROM [" & strEquipName & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
		rdoSaidas = gdbTrab.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Try
        If Not rdoSaidas.EOF Then
            lngLoopSaidas = 0
            Do While Not rdoSaidas.EOF
                ' Stops after index 1, so the grid shows at most two rows, the first two by
                ' Offset.
                If lngLoopSaidas > 1 Then Exit Do
                lngEnderecoSaida = CInt(rdoSaidas.Fields("Modbus_End").Value)
                sinValorSaida = CSng(rdoSaidas.Fields("Valor").Value)

                ' The third column is set from fstrNumSaida for every row.
                row = New String() {CStr(lngEnderecoSaida), CStr(sinValorSaida), fstrNumSaida}
                dgCalibSaidas.Rows.Add(row)
                rdoSaidas.MoveNext()
                lngLoopSaidas = lngLoopSaidas + 1
            Loop
        Else
            ' Jumping out still runs the Finally block, so the recordset is closed. The result
            ' stays False and the grid is left empty.
            GoTo quit_funBlnUpdateRegCalib
        End If
        Finally
		rdoSaidas.Close()
        End Try

		dgCalibSaidas.Refresh()
		funBlnUpdateRegCalib = True

quit_funBlnUpdateRegCalib:

	End Function

	Private Sub frmWUC401_Calibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim strEquipName As String = ""
		Dim intID As Integer
		Dim X As Integer

		intID = 0
		Call Sub_GetIDandNomeEqui(intID, strEquipName)
		' Chooses the option button from the equipment ID: 12, 13 and 14 each have their own
		' button, and any other ID selects BV.
		If intID = 12 Then
			optWUC401_AI.Checked = True
		ElseIf intID = 13 Then
			optWUC401_AV.Checked = True
		ElseIf intID = 14 Then
			optWUC401_BI.Checked = True
		Else
			optWUC401_BV.Checked = True
		End If

        Size = New System.Drawing.Size(898, 605)
        cmdSalvar.Enabled = False

        ' Shows the login group and hides the access group. Saving stays disabled until the
        ' password exchange succeeds.
        gbLogin.Visible = True
        gbAcesso.Visible = False
	End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        MdiParent = frmMain
        ' Makes the form an MDI child of frmMain and makes sure the parent is visible.
        frmMain.Show()

    End Sub

	Function FunBln_WUC401_SendSenhaCalibrar() As Boolean
		Dim blnEquipNaoEncontrado As Boolean
		Dim intID As Integer
		Dim X As Integer
		Dim i As Integer
		Dim HL As Integer
		Dim LL As Integer
		Dim Ch As Integer
		Dim bufferTemp As String
		Dim EnderecoKGX As String
		Dim PosicaoX As String
		Dim CRCcmmd As String
		Dim Cmmd As String
		On Error GoTo trata_erro1

		' The error handler returns whatever value this function held when the error happened.
		FunBln_WUC401_SendSenhaCalibrar = False

		For X = 0 To UBound(gAsyncCmmdSend)

			If gAsyncCmmdSend(X).CommandIndex = 304 Then
				' Each queued entry must be acknowledged before success is reported again.
				If FunBln_WUC401_SendSenhaCalibrar Then gintOnLineStatus = gintOnLineStatus And (Not gcstOLCalibration)
				FunBln_WUC401_SendSenhaCalibrar = False

				cmdSalvar.Enabled = False
                Application.UseWaitCursor = True

				gbCalibracao.Visible = False

				Application.UseWaitCursor = True
                ' Stops frmMain's online timer before this exchange on the port.
                frmMain.tmrOnLineComm.Enabled = False

                frmPrgBar.Show()

                sub_EnableImg(True)
                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With


                ' The progress bar has a single step, and Count reaches 1 after one send.
                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True

                Dim Count As Long
                Dim PortNum As Int16
                Count = 0
                PortNum = 0


                sub_RxTxImg(False)

                Count = Count + 1
                sub_UpdatePrgBar(Count, False)
                frmMain.sbStatusBar_Panel3.Value = Count

                Cmmd = Nothing
                Cmmd = gAsyncCmmdSend(X).Buffer

                Dim PortNumDevice As Int16

                PortNumDevice = 0
                Dim Count1 As Int32
                Count1 = 0

                ' The frame is always sent on port number 9.
                PortNumDevice = 9

                bufferTemp = ""
                ' Tries gbytNumRetrans + 1 times. For example, gbytNumRetrans = 2 gives attempts i
                ' = 1, 2 and 3.
                For i = 1 To (gbytNumRetrans + 1)
                    Dim resp As Integer = 0
                    ' If sending fails, no retry is made: the port error is reported and the
                    ' function returns False.
                    If Not MCO_FunboolEnvRecDado(i, Cmmd, bufferTemp, PortNumDevice, False, resp) Then


                        MsgBox(gc_strMsgCommNotOpened(gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, gc_strMsgCommConfigSoftDevice(gintLanguage))

                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                    ' Pumps UI messages only when gbytTipoConexao is below 2.
                    If gbytTipoConexao < 2 Then ' 0 = PC directly connected
                        Application.DoEvents()
                    End If

                    ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before its CRC is checked.
                    Call MCO_Sub_GeraCRC_TCP_Com(bufferTemp)
                    ' A reply of two characters or fewer counts as no answer and moves on to the
                    ' retry check.
                    If Len(bufferTemp) > 2 Then
                        If MCO_funbool_ComparaCRC(bufferTemp) Then
                            ' If the second byte of the reply is 192, the function stops without
                            ' success or a message. Any other valid reply ends the retries as
                            ' accepted.
                            If Asc(Mid(bufferTemp, 2, 1)) = 192 Then
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            Else
                                Exit For
                            End If

                        Else
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, vbNullString)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                    ' This check only fires on the last attempt, i = gbytNumRetrans + 1. For
                    ' example, with 2 retries it fires when i = 3.
                    If i > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, vbNullString)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WUC401_SendSenhaCalibrar = True
                ' Sets bit 8 of gintOnLineStatus to mark calibration as unlocked before
                ' liberarCalibração runs.
                gintOnLineStatus = gintOnLineStatus Or 8
                liberarCalibração()
                Application.UseWaitCursor = False
            End If

        Next

        Exit Function
trata_erro1:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

	Private Sub cmdSendPasswordCal()

        Dim lngCount As Long
		Dim strBuffer As String
		Dim shtPassword As Integer
		Dim strValue As String
        Dim strSenha As String

        Dim strHexa As String

		lngCount = 0
		strBuffer = ""
		' Nothing is queued unless bit 1 of gintOnLineStatus is set.
		If gintOnLineStatus And 1 Then
            shtPassword = 0
            Dim shtCount As Integer = 0
            strHexa = ""


            Call getPassword(strSenha)


            If IsNumeric(strSenha) Then
                ' Accepts only numbers from 0 to 32767, which fit in two bytes. Any other input
                ' resets gintSenhaCalibWUC401 to 0.
                If CDbl(strSenha) <= 32767 And CDbl(strSenha) >= 0& Then
                    shtPassword = CInt(strSenha)
                    ' Splits the password into a high byte and a low byte. For example, 1000 gives
                    ' 1000 \ 256 = 3 and 1000 Mod 256 = 232, so the bytes are Chr(3) then
                    ' Chr(232).
                    strHexa = CStr(Chr(shtPassword \ 256)) & CStr(Chr(shtPassword Mod 256))
                    gintSenhaCalibWUC401 = shtPassword
                Else
                    gintSenhaCalibWUC401 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation, vbNullString)
                    strSenha = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWUC401 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation, vbNullString)
                strSenha = String.Empty
                Exit Sub
            End If


			' Grows the queue by one slot and keeps the entries already in it. The new command
			' goes into that last slot.
			lngCount = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(lngCount)
			' The frame is the device ID byte, then "@", then the two password bytes, then three
			' zero bytes.
			strBuffer = CStr(Chr(gbytID)) & CStr("@") & strHexa & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngCount).Buffer = strBuffer
			gAsyncCmmdSend(lngCount).TimeOut = 1000
			' Index 304 is the value the send routine looks for when it scans the queue.
			gAsyncCmmdSend(lngCount).CommandIndex = 304
		End If

    End Sub
End Class
