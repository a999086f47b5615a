' Holds the calibration form's load, close and constructor handlers, a loader that fills the
' calibration grid from the equipment's Modbus table, and the code that sends the calibration
' password. The password goes out in two steps: cmdSendPasswordCal validates it and appends a
' command with index 304 to the shared gAsyncCmmdSend queue. FunBln_WUC401_SendSenhaCalibrar then
' finds those queued entries and sends each one with retries until the device answers with an
' acknowledgement. Bits in the shared gintOnLineStatus are set and cleared along the way.
Imports System.Threading

Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

    Private Sub frmWUC401_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing)
        ' Clears only bit 64 of the shared status flags, leaving every other bit as it was.
        gintOnLineStatus = gintOnLineStatus And (Not 64)

    End Sub

    ''' <summary>
    ''' Returns True only when the query finds at least one row. With no rows the grid is left empty
    ''' and the result stays False.
    ''' </summary>
    Public Function funBlnUpdateRegCalib() As Boolean
        Dim lintId As Integer
        Dim strNameDataBase As String
        Dim strsql As String
        Dim i As Integer

        Dim resultset As DAO.Recordset
        Dim intTemp As Integer
        Dim fltTemp As Single

        Dim strDadosGrid(2) As String

        funBlnUpdateRegCalib = False

        Sub_GetIDandNomeEqui(lintId, strNameDataBase)

        ' The grid is emptied first, so each call replaces the rows instead of adding to them.
        Call dgCalibSaidas.Rows.Clear()


        ' The table name is built from the equipment name, so a name "X" reads table "X_Modbus".
        ' Only rows with Pertence = -1 are read, in ascending Offset order.
        strsql = "SELECT * FROM [" & strNameDataBase & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
        resultset = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Try
        If resultset.EOF = False Then
            i = 0
            Do Until resultset.EOF = True
                ' Because i starts at 0 and the loop exits once i reaches 2, at most two rows are
                ' added.
                If i > 1 Then
                    Exit Do 'teste
                End If
                intTemp = resultset.Fields("Modbus_End").Value
                fltTemp = resultset.Fields("Valor").Value
                ' Each grid row holds the Modbus address, the value and the form field
                ' fstrNumSaida.
                strDadosGrid = {CStr(intTemp), CStr(fltTemp), fstrNumSaida}
                dgCalibSaidas.Rows.Add(strDadosGrid)
                resultset.MoveNext()
                i = i + 1
            Loop
            dgCalibSaidas.Refresh()
            funBlnUpdateRegCalib = True
        End If
        Finally
            ' The Finally block closes the recordset even if reading a field or adding a row
            ' throws.
            resultset.Close()
        End Try
    End Function

    Private Sub frmWUC401_Calibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lintId As Integer
        Dim strNameDataBase As String

        Sub_GetIDandNomeEqui(lintId, strNameDataBase)

        ' The equipment id picks which of the four option buttons starts checked. Any id other
        ' than 12, 13 or 14 selects the BV option.
        If lintId = 12 Then 'Monitor 4-20m
            optWUC401_AI.Checked = True
        ElseIf lintId = 13 Then 'Monitor 0-10V
            optWUC401_AV.Checked = True
        ElseIf lintId = 14 Then 'Monitor 4-20m
            optWUC401_BI.Checked = True
        Else
            'aqui sera carregado o de 0 -10V
            optWUC401_BV.Checked = True
        End If

        Me.Size = New System.Drawing.Size(898, 605)
        ' The form opens with Save disabled and only the login group shown, so the access group
        ' stays hidden until other code reveals it.
        cmdSalvar.Enabled = False
        gbLogin.Visible = True
        gbAcesso.Visible = False
    End Sub


    Public Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada a InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub


    ''' <summary>
    ''' Scans the whole queue and handles each entry with CommandIndex 304, which cmdSendPasswordCal
    ''' enqueues. Every failure path exits with False.
    ''' </summary>
    Public Function FunBln_WUC401_SendSenhaCalibrar() As Boolean
        Dim i As Integer
        Dim J As Integer
        Dim strTX As String
        Dim lBuffer As String
        Dim intCodeError As Integer
        Dim bytResult As Byte

        On Error GoTo ErrorHandler
        FunBln_WUC401_SendSenhaCalibrar = False

        For J = 0 To UBound(gAsyncCmmdSend)
            If gAsyncCmmdSend(J).CommandIndex = 304 Then
                ' Each queued entry must be acknowledged before success is reported again.
                If FunBln_WUC401_SendSenhaCalibrar Then gintOnLineStatus = gintOnLineStatus And (Not gcstOLCalibration)
                FunBln_WUC401_SendSenhaCalibrar = False

                'aqui irei controlar os diversos botoes de Commando Com que podem existir na tela
                cmdSalvar.Enabled = False

                Application.UseWaitCursor = True


                gbCalibracao.Visible = False

                Application.UseWaitCursor = True

                ' The main form's online timer is stopped while this exchange runs on the channel.
                frmMain.tmrOnLineComm.Enabled = False

                frmPrgBar.Show()
                sub_EnableImg(True)

                frmPrgBar.imgRXOff.BringToFront()

                ' The progress bar and the status-bar panel both use a range of one step, which is
                ' set to its end before sending.
                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True

                Dim NovoValor As Long = 0

                sub_RxTxImg(False) 'TX

                NovoValor = NovoValor + 1
                sub_UpdatePrgBar(NovoValor, False)

                frmMain.sbStatusBar_Panel3.Value = CInt(NovoValor)

                lBuffer = vbNullString
                lBuffer = gAsyncCmmdSend(J).Buffer
                intCodeError = 9
                strTX = ""

                ' Makes gbytNumRetrans + 1 attempts. For example, with gbytNumRetrans = 2 the loop
                ' tries i = 1, 2 and 3.
                For i = 1 To gbytNumRetrans + 1

                    bytResult = CByte(i)

                    ' If the send call itself fails, an error message is shown and the function
                    ' exits at once, with no further retries.
                    If (MCO_FunboolEnvRecDado(CByte(i), lBuffer, strTX, intCodeError) = False) Then

                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    ElseIf (gbytTipoConexao < 2) Then
                        '17/03/2012
                        'como a função de enviar dados já processa os eventos internos as chance da mensagem do canal
                        'transbordando devido ao canal já ter fechado é grande ... o DoEvents faz com que
                        'as throw de SerialPort seja chamadas

                        Application.DoEvents()
                    End If


                    ' The reply counts only if it is longer than two characters and its CRC
                    ' matches. A CRC mismatch shows a message and aborts.
                    MCO_Sub_GeraCRC_TCP_Com(strTX)

                    If Len(strTX) > 2 Then
                        If MCO_funbool_ComparaCRC(strTX) = True Then

                            ' An acknowledgement is a reply whose second character is &HC0. It
                            ' ends the retry loop early.
                            If Asc(Mid(strTX, 2, 1)) = &HC0 Then 'check if ACK
                                Exit For

                            Else
                                If Asc(Mid(strTX, 2, 1)) = &HC0 Then 'ckeck if ACK
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If

                        Else
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    End If

                    ' This check runs only on the last attempt, after the final try has failed to
                    ' get an acknowledgement. With gbytNumRetrans = 2 that happens when i = 3.
                    If i > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If

                Next

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                ' On success the function returns True, sets bit 8 of the status flags and calls
                ' liberarCalibração.
                FunBln_WUC401_SendSenhaCalibrar = True

                gintOnLineStatus = gintOnLineStatus Or 8

                liberarCalibração()

                Application.UseWaitCursor = False
            End If
        Next


        Exit Function
' On a runtime error this hides the progress UI and restores the cursor. The result stays whatever
' it was when the error happened.
ErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function


    Private Sub cmdSendPasswordCal()
        Dim NumBytes As Long = 0
        Dim NewAmount As String = ""

        Dim intPassword As Integer
        Dim strPassword As String
        Dim strCmmdPasswordcalib As String

        ' Nothing is queued unless bit 1 of gintOnLineStatus is set.
        If (gintOnLineStatus And 1) = 1 Then

            intPassword = 0
            strCmmdPasswordcalib = ""

            Call getPassword(strPassword)

            If IsNumeric(strPassword) Then
                ' Only 0 to 32767 is accepted. Out-of-range or non-numeric input resets
                ' gintSenhaCalibWUC401 to 0 and returns without queuing anything.
                If CDbl(strPassword) <= 32767 And CDbl(strPassword) >= 0 Then

                    intPassword = CInt(strPassword)

                    ' Encodes the password as two characters, high byte first. For example, 1000
                    ' becomes Chr(3) & Chr(232), because 1000 \ 256 = 3 and 1000 Mod 256 = 232.
                    strCmmdPasswordcalib = Chr(intPassword \ 256) & Chr(intPassword Mod 256)

                    gintSenhaCalibWUC401 = intPassword
                Else
                    gintSenhaCalibWUC401 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    strPassword = String.Empty
                    Return
                End If
            Else
                gintSenhaCalibWUC401 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                strPassword = String.Empty
                Exit Sub
            End If

            ' Grows the queue by one and writes the new command at the new last index, keeping the
            ' existing entries.
            NumBytes = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(NumBytes)

            ' The frame is the device id, "@", the two password bytes and three zero characters,
            ' seven characters in all.
            NewAmount = Chr(gbytID) & "@" & strCmmdPasswordcalib & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(NumBytes).Buffer = NewAmount
            gAsyncCmmdSend(NumBytes).TimeOut = 1000
            gAsyncCmmdSend(NumBytes).CommandIndex = 304
        End If

    End Sub


End Class
