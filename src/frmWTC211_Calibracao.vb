' Runs one calibration read from the connected equipment inside a window that is a child of the
' main form. FunBln_WTC211_CalibrarFloat sends the caller's command buffer for register address 9,
' checks the reply's CRC and turns four reply bytes into a Single. On success, and only when an AD
' log database path is set, it hands off to passDataADLogger. That routine takes twenty readings
' from the form's text boxes, asks the operator whether calibration succeeded, and records the
' readings, a pass colour and the firmware and application versions through frmADLogger. Closing
' the form re-enables the calibration menu entry and clears bit &H8 of the shared gintOnLineStatus
' flags.
Option Compare Text

Imports System.Windows.Forms.Control
Imports MathNet.Numerics

Partial Public Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing ends the calibration session: the calibration menu entry is re-enabled through
    ''' sub_AjustaMenuToolBar, which gets True in its third argument and Nothing in the others.
    ''' </summary>
    Private Sub frmWTC211_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '\\\\habilita opção de conexão no mmChart
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' The mask keeps every bit except &H8, so a status of &H1C becomes &H14 and the other
        ' flags stay as they were.
        gintOnLineStatus = gintOnLineStatus And &HFFFFFFF7

    End Sub

    Private Sub frmWTC211_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Rotina para iniciar a seção de calibração do equipamento
        'habilita somente leitura!!!!
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False

        Dim EquiID As Integer = 0 'Variavel tipo inteiro
        Dim NomeEqui As String = "" 'Variavel tipo string

        ' Both variables are filled ByRef, but only the equipment name is used here, to build the
        ' window title.
        Call sub_GetIDandNomeEqui(EquiID, NomeEqui)

        Me.Text = "Calibração " & NomeEqui

    End Sub

#Region "Functions Leitura de Registradores"
    ''' <summary>
    ''' Returns True only when a reply with a valid CRC and a second byte other than &amp;HC0 has
    ''' been decoded into psngValue. Every other path, a send failure or a runtime error included,
    ''' leaves the default False, and psngValue is written only on the success path.
    ''' </summary>
    Public Function FunBln_WTC211_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        'Variaveis da função
        Dim blnFlagNoValue As Boolean = False, intLoop1 As Integer = 0
        Dim aux(3) As Byte
        Dim bufaux As String = "", pstrCmd As String = ""
        Dim cmdLeitura As String = "", cmdRetorno As String = "" 'variável auxiliar

        Application.UseWaitCursor = True
        ' Any runtime error from here on jumps to errofuncao, which closes the progress display
        ' and returns False; the On Error Resume Next further down replaces this handler for the
        ' logging step.
        On Error GoTo errofuncao

        frmPrgBar.Show()
        sub_EnableImg(True)
        'Start img
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        Call sub_SettingPartProg(1, 1)
        'Update progress bar
        With frmMain.sbStatusBar_Panel3
            .Minimum = 0
            ' The bar is sized for a single register and is set to full before the request is
            ' sent.
            .Maximum = 1 'total register to read
            .Visible = True
        End With

        Dim lngTotalSensorsRead As Long

        lngTotalSensorsRead = 0
        sub_RxTxImg(False)
        lngTotalSensorsRead += 1
        'Update prog bar
        sub_UpdatePrgBar(lngTotalSensorsRead, False)
        frmMain.sbStatusBar_Panel3.Value = lngTotalSensorsRead

        Dim adr As Short = 0
        Dim Value As Integer = 0

        ' Register address passed to MCO_FunboolEnvRecDado together with the caller's command
        ' buffer; the reply comes back in bufaux.
        adr = &H9
        '======== INICIO DA LEITURA =======
        bufaux = ""
        ' Only one pass is made: Exit For is taken only on success, and every failure path leaves
        ' the function from inside the loop.
        For intLoop1 = 1 To 1
            If MCO_FunboolEnvRecDado(intLoop1, pstrBuffer, bufaux, adr, False, pintTimeOut) = False Then GoTo errofuncao
            ' DoEvents keeps the UI responsive for connection types below 2.
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If

            'Confere CRC
            MCO_Sub_GeraCRC_TCP_Com(bufaux)
            ' Mid is 1-based. A reply of two characters or fewer is not parsed and falls through
            ' to the no-answer message below.
            If Len(bufaux) > 2 Then
                If MCO_funbool_ComparaCRC(bufaux) = True Then
                    'Enviou CRC correto então processa comando
                    If Asc(Mid(bufaux, 2, 1)) <> &HC0 Then
                        ' Reply characters 5 to 8 are stored in reverse order, so characters b5,
                        ' b6, b7, b8 give aux = {b8, b7, b6, b5} before conversion.
                        aux(3) = Asc(Mid(bufaux, 5, 1))
                        aux(2) = Asc(Mid(bufaux, 6, 1))
                        aux(1) = Asc(Mid(bufaux, 7, 1))
                        aux(0) = Asc(Mid(bufaux, 8, 1))
                        blnFlagNoValue = Funbln_Convert_4BytesToFloat(aux, psngValue)
                        Exit For
                    ElseIf Asc(Mid(bufaux, 2, 1)) = &HC0 Then
                        ' A second reply byte of &HC0 ends the read with False and shows no
                        ' message.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    ' CRC mismatch; the message text is picked by adding gintLanguage to the
                    ' string index.
                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            ' Reached only when the reply was too short to parse. intLoop1 is always 1 here, so
            ' this branch is always taken in that case.
            If intLoop1 > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next intLoop1

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' The result is set before logging, so a failure inside passDataADLogger does not change
        ' the True return.
        FunBln_WTC211_CalibrarFloat = True
        Application.UseWaitCursor = False

        'call wtc211 AD Value function
        If strADLogDBPath <> "" Then
            ' Resume Next also catches errors raised inside passDataADLogger, such as text that
            ' CType cannot turn into an Integer. The log is then abandoned and only the error text
            ' is shown.
            On Error Resume Next
            Call passDataADLogger()
            If Err.Number <> 0 Then
                MsgBox(Err.Description, vbExclamation)
                Err.Clear()
            End If
        End If

        Exit Function

errofuncao:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

#End Region

    ''' <summary>
    ''' Writes a log record only when all twenty reading boxes hold text; otherwise it returns
    ''' without asking the operator anything.
    ''' </summary>
    Private Sub passDataADLogger()

        If txtZeroC0.Text <> "" And _
        txtZeroC1.Text <> "" And _
        txtZeroC2.Text <> "" And _
        txtZeroC3.Text <> "" And _
        txtZeroC4.Text <> "" And _
        txtSpanPT100C0.Text <> "" And _
        txtSpanPT100C1.Text <> "" And _
        txtSpanPT100C2.Text <> "" And _
        txtSpanPT100C3.Text <> "" And _
        txtSpanPT100C4.Text <> "" And _
        txtZeroMVC0.Text <> "" And _
        txtZeroMVC1.Text <> "" And _
        txtZeroMVC2.Text <> "" And _
        txtZeroMVC3.Text <> "" And _
        txtZeroMVC4.Text <> "" And _
        txtSpanMVC0.Text <> "" And _
        txtSpanMVC1.Text <> "" And _
        txtSpanMVC2.Text <> "" And _
        txtSpanMVC3.Text <> "" And _
        txtSpanMVC4.Text <> "" Then

            'verificar resultados para concluir situação do equipamento
            Dim opResult As DialogResult
            Dim StatusCal As Integer
            Dim VerdeVermelho As String
            Dim v0c0 As Integer, v0c1 As Integer, v0c2 As Integer,
            v0c3 As Integer, v0c4 As Integer, vspt100c0 As Integer,
            vspt100c1 As Integer, vspt100c2 As Integer,
            vspt100c3 As Integer, vspt100c4 As Integer,
            vzmvc0 As Integer,
            vzmvc1 As Integer, vzmvc2 As Integer, vzmvc3 As Integer, vzmvc4 As Integer,
            vsmvc0 As Integer, vsmvc1 As Integer, vsmvc2 As Integer, vsmvc3 As Integer,
            vsmvc4 As Integer


            opResult = Nothing
            ' Yes logs status 1 and No logs status 0. Cancel, which is also what closing the
            ' dialog returns, leaves without writing anything.
            opResult = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                         "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf &
                                         "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf &
                                         "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf &
                                        "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            'associar valor inteiro yes=1 ou no=0
            If opResult = Windows.Forms.DialogResult.Yes Then
                StatusCal = 1
            ElseIf opResult = Windows.Forms.DialogResult.No Then
                StatusCal = 0
            ElseIf opResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            'verificar resultados para preencher as cores dos itens
            If txtZeroC0.BackColor = DefColorOK And _
                txtZeroC1.BackColor = DefColorOK And _
                txtZeroC2.BackColor = DefColorOK And _
                txtZeroC3.BackColor = DefColorOK And _
                txtZeroC4.BackColor = DefColorOK And _
                txtSpanPT100C0.BackColor = DefColorOK And _
                txtSpanPT100C1.BackColor = DefColorOK And _
                txtSpanPT100C2.BackColor = DefColorOK And _
                txtSpanPT100C3.BackColor = DefColorOK And _
                txtSpanPT100C4.BackColor = DefColorOK And _
                txtZeroMVC0.BackColor = DefColorOK And _
                txtZeroMVC1.BackColor = DefColorOK And _
                txtZeroMVC2.BackColor = DefColorOK And _
                txtZeroMVC3.BackColor = DefColorOK And _
                txtZeroMVC4.BackColor = DefColorOK And _
                txtSpanMVC0.BackColor = DefColorOK And _
                txtSpanMVC1.BackColor = DefColorOK And _
                txtSpanMVC2.BackColor = DefColorOK And _
                txtSpanMVC3.BackColor = DefColorOK And _
                txtSpanMVC4.BackColor = DefColorOK Then

                ' VERDE is chosen only when all twenty boxes have the DefColorOK background; any
                ' other colour on a single box gives VERMELHO.
                VerdeVermelho = "VERDE"

            Else

                VerdeVermelho = "VERMELHO"

            End If

            'captura dos valores
            v0c0 = CType(txtZeroC0.Text, Integer)
            ' These conversions throw on text that is not a whole number, which ends this method
            ' before anything is logged.
            v0c1 = CType(txtZeroC1.Text, Integer)
            v0c2 = CType(txtZeroC2.Text, Integer)
            v0c3 = CType(txtZeroC3.Text, Integer)
            v0c4 = CType(txtZeroC4.Text, Integer)
            vspt100c0 = CType(txtSpanPT100C0.Text, Integer)
            vspt100c1 = CType(txtSpanPT100C1.Text, Integer)
            vspt100c2 = CType(txtSpanPT100C2.Text, Integer)
            vspt100c3 = CType(txtSpanPT100C3.Text, Integer)
            vspt100c4 = CType(txtSpanPT100C4.Text, Integer)
            vzmvc0 = CType(txtZeroMVC0.Text, Integer)
            vzmvc1 = CType(txtZeroMVC1.Text, Integer)
            vzmvc2 = CType(txtZeroMVC2.Text, Integer)
            vzmvc3 = CType(txtZeroMVC3.Text, Integer)
            vzmvc4 = CType(txtZeroMVC4.Text, Integer)
            vsmvc0 = CType(txtSpanMVC0.Text, Integer)
            vsmvc1 = CType(txtSpanMVC1.Text, Integer)
            vsmvc2 = CType(txtSpanMVC2.Text, Integer)
            vsmvc3 = CType(txtSpanMVC3.Text, Integer)
            vsmvc4 = CType(txtSpanMVC4.Text, Integer)

            'get FW version InstalledFirmware
            Dim fwVer1 As Integer = 0, fwVer2 As Integer = 0, fwVer3 As Integer = 0
            Dim FWVersionString As String = ""
            ' The dotted firmware string is built only when FunGetFirmwareVersion returns False;
            ' for example, parts 1, 4 and 2 give "1.4.2". A True return logs an empty string.
            If FunGetFirmwareVersion(fwVer1, fwVer2, fwVer3) = False Then
                FWVersionString = CStr(fwVer1) & "." & CStr(fwVer2) & "." & CStr(fwVer3)
            Else
                FWVersionString = ""
            End If

            Dim vStVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
            ' The serial number comes from the nUDSerial control, not from the equipment reply.
            Call frmADLogger.WTC211_ADLog(nUDSerial.Value, StatusCal, VerdeVermelho, v0c0, v0c1,
            v0c2, v0c3, v0c4, vspt100c0, vspt100c1, vspt100c2, vspt100c3,
            vspt100c4, vzmvc0, vzmvc1, vzmvc2, vzmvc3, vzmvc4, vsmvc0, vsmvc1, vsmvc2, vsmvc3,
            vsmvc4, FWVersionString, vStVersion)

        End If
    End Sub

    ''' <summary>
    ''' Setting frmMain as MDI parent and showing it makes this window open inside the main form.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub
End Class
