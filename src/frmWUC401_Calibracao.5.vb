' Backs a calibration form for the equipment: SubAtualizaValorCalib receives one reported reading
' at a time, scales it, checks it against a nominal value or a raw AD window and colors the
' matching text box with DefColorOK or DefColorError. The button handlers queue calibration
' commands by appending records to the shared gAsyncCmmdSend array, but only while bit 0 of
' gintOnLineStatus is set. passDataADLogger later reads the filled boxes back, asks the operator
' to confirm the result, turns the box colors into a green or red flag and passes everything, with
' firmware and application versions, to frmADLogger.WUC401_ADLog. Logging therefore depends on the
' readings having been received and colored first.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices

Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the captured calibration data to the logger, but only when none of the 20 required
    ''' boxes is empty; if any is blank, the routine ends silently without asking or logging
    ''' anything.
    ''' </summary>
    Private Sub passDataADLogger()
        ' One integer per required box, filled below and passed to WUC401_ADLog in this exact
        ' order, so the pairing of variable and box must stay in step with the logger's parameter
        ' list.
        Dim a, b, c, e, i, o, r, x, AR, [AS], AV, AW, AX, AY, AZ, BA, BB, BC, BD, BE As Integer
        Dim bRes As DialogResult
        Dim AllCalOK As Integer
        'Verifica se todos os valores obrigatórios foram capturados do equipamento
        If Not (txtZero10V.Text = "" Or txtZero5V.Text = "" Or txtZero150mV.Text = "" Or txtZero75mV.Text = "" Or txtZero35mV.Text = "" Or txtCorr20mA.Text = "" Or txtZero250Vcc.Text = "" Or txtZero5Aca.Text = "" Or txtSpanAD10V.Text = "" Or txtSpanAD5V.Text = "" Or txtSpanAD35mV.Text = "" Or txtSpanAD75mV.Text = "" Or txtCorrPT100_20mA.Text = "" Or txtZeroPT100AD_75mA.Text = "" Or txtSpanPT100_AD75mV.Text = "" Or _
        txtZero250Vca.Text = "" Or txtSpan250Vca_AD.Text = "" Or txtSpan5Aca_AD.Text = "" Or _
        txtSpanS1AnaCorrenteAD.Text = "" Or txtSpanS2AnaCorrenteAD.Text = "") Then

            ' Yes records AllCalOK as 1 and No records it as 0; Cancel, which is also what closing
            ' the dialog returns, leaves without logging so the operator can fix something or
            ' correct the serial first.
            bRes = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If bRes = System.Windows.Forms.DialogResult.Yes Then
                AllCalOK = 1
            ElseIf bRes = System.Windows.Forms.DialogResult.No Then
                AllCalOK = 0
            ElseIf bRes = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' The color flag is separate from the operator's answer: "VERDE" only when every one
            ' of the 20 boxes still has DefColorOK, and any other color on any box gives
            ' "VERMELHO".
            Dim StrCalOK As String

            'Verifica se todos os valores do equipamento estão corretos ou não
            If (txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero150mV.BackColor = DefColorOK And txtZero75mV.BackColor = DefColorOK And txtZero35mV.BackColor = DefColorOK And txtCorr20mA.BackColor = DefColorOK And txtZero250Vcc.BackColor = DefColorOK And txtZero5Aca.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And txtSpanAD35mV.BackColor = DefColorOK And txtSpanAD75mV.BackColor = DefColorOK And txtCorrPT100_20mA.BackColor = DefColorOK And _
                txtZeroPT100AD_75mA.BackColor = DefColorOK And txtSpanPT100_AD75mV.BackColor = DefColorOK And txtZero250Vca.BackColor = DefColorOK And txtSpan250Vca_AD.BackColor = DefColorOK And txtSpan5Aca_AD.BackColor = DefColorOK And _
                txtSpanS1AnaCorrenteAD.BackColor = DefColorOK And txtSpanS2AnaCorrenteAD.BackColor = DefColorOK) Then
                StrCalOK = "VERDE"
            Else
                StrCalOK = "VERMELHO"
            End If

            'Preenche as variáveis com os dados das Calibrações
            a = txtZero10V.Text
            ' Under Option Strict Off each Text is converted to Integer implicitly, so non-numeric
            ' text raises an InvalidCastException here, and a decimal value is rounded (halves go
            ' to the even integer).
            b = txtZero5V.Text
            c = txtZero150mV.Text
            e = txtZero75mV.Text
            i = txtZero35mV.Text
            o = txtCorr20mA.Text
            r = txtZero250Vcc.Text
            x = txtZero5Aca.Text
            AR = txtSpanAD10V.Text
            [AS] = txtSpanAD5V.Text
            AV = txtSpanAD35mV.Text
            AW = txtSpanAD75mV.Text
            AX = txtCorrPT100_20mA.Text
            AY = txtZeroPT100AD_75mA.Text
            AZ = txtSpanPT100_AD75mV.Text
            BA = txtZero250Vca.Text
            BB = txtSpan250Vca_AD.Text
            BC = txtSpan5Aca_AD.Text
            BD = txtSpanS1AnaCorrenteAD.Text
            BE = txtSpanS2AnaCorrenteAD.Text

            Dim a1 As Integer = 0
            Dim a2 As Integer = 0
            Dim a3 As Integer = 0
            Dim FirmwareVersion As String = ""
            ' The dotted version is built only when FunGetFirmwareVersion returns False, e.g.
            ' a1=1, a2=4, a3=2 gives "1.4.2"; on True an empty string is logged instead.
            If FunGetFirmwareVersion(a1, a2, a3) = False Then
                FirmwareVersion = CStr(a1) & "." & CStr(a2) & "." & CStr(a3)
            Else
                FirmwareVersion = ""
            End If

            Dim WconfVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            Dim gi As Integer = 0
            Dim EquiID As String = ""
            ' gi as left by this call is the first value handed to the logger; EquiID is fetched
            ' but not passed on.
            Sub_GetIDandNomeEqui(gi, EquiID)

            ' The serial comes straight from the numeric up-down, so logging uses whatever serial
            ' is selected at the moment of confirmation.
            frmADLogger.WUC401_ADLog(gi, nUDSerial.Value, AllCalOK, StrCalOK, a, b, c, e, i, o, r, x, AR, [AS], AV, AW, AX, AY, AZ, BA, BB, BC, BD, BE, FirmwareVersion, WconfVersion)
        End If
    End Sub

    ''' <summary>
    ''' Updates the display for one reading. pintIndex chooses the measurement, pintValor is mostly
    ''' in hundredths (divided by 100 before comparing and showing), and pintValorAD is a raw
    ''' converter count checked against an inclusive window. The value box turns DefColorError when
    ''' nominal minus value is outside the tolerance, and the AD box when the count is outside its
    ''' window. There is no Case Else, so an index not listed is ignored.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim Erro As Single = 0
        Dim gi As Integer = 0
        Dim EquiID As String = ""
        Sub_GetIDandNomeEqui(gi, EquiID)

        Dim a1 As Integer = 0, a2 As Integer = 0, a3 As Integer = 0
        Dim FirmwareVersion As Boolean
        FirmwareVersion = FunGetFirmwareVersion(a1, a2, a3)

        Dim i As Integer = 0, j As Integer = 0

        Select Case pintIndex
            Case 1

                ' Example: pintValor 1003 shows 10.03, Erro = 10 - 10.03 = -0.03, which is within
                ' ±0.05, so the box is OK; pintValor 1010 gives -0.1 and is marked as an error.
                Erro = 10 - (pintValor / 100)
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                ' The Double is converted to text with the current culture, so the decimal
                ' separator follows the machine's regional settings.
                txtSpan10V.Text = pintValor / 100

                ' Both ends of the window count as OK: 60895 and 61338 pass, while 60894 fails.
                If pintValorAD < 60895 Or pintValorAD > 61338 Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If
                txtSpanAD10V.Text = pintValorAD

            Case 2
                Erro = 250 - (pintValor / 100)
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtSpan250Vcc.BackColor = DefColorError
                Else
                    txtSpan250Vcc.BackColor = DefColorOK
                End If
                txtSpan250Vcc.Text = pintValor / 100
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpan250Vcc_AD.BackColor = DefColorError
                Else
                    txtSpan250Vcc_AD.BackColor = DefColorOK
                End If
                txtSpan250Vcc_AD.Text = pintValorAD

            Case 3
                ' The nominal depends on gi: 88 when gi is 1 and 75 in every other case. So
                ' pintValor 8800 is OK with gi=1 but gives Erro 13 (an error) with gi=5.
                If gi = 1 Then
                    Erro = 88 - (pintValor / 100)
                ElseIf gi = 5 Or gi = 6 Then
                    Erro = 75 - (pintValor / 100)
                Else
                    Erro = 75 - (pintValor / 100)
                End If
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtSpan75mV.BackColor = DefColorError
                Else
                    txtSpan75mV.BackColor = DefColorOK
                End If
                txtSpan75mV.Text = pintValor / 100

                If pintValorAD < 61425 Or pintValorAD > 61461 Then
                    txtSpanAD75mV.BackColor = DefColorError
                Else
                    txtSpanAD75mV.BackColor = DefColorOK
                End If
                txtSpanAD75mV.Text = pintValorAD

            Case 4
                Erro = 35 - (pintValor / 100)
                ' This range uses a tighter tolerance of ±0.03: pintValor 3502 gives Erro -0.02
                ' (OK), while 3504 gives -0.04 (error).
                If Erro > 0.03 Or Erro < -0.03 Then
                    txtSpan35mV.BackColor = DefColorError
                Else
                    txtSpan35mV.BackColor = DefColorOK
                End If
                txtSpan35mV.Text = pintValor / 100

                If pintValorAD < 57329 Or pintValorAD > 57387 Then
                    txtSpanAD35mV.BackColor = DefColorError
                Else
                    txtSpanAD35mV.BackColor = DefColorOK
                End If
                txtSpanAD35mV.Text = pintValorAD

            Case 5
                ' The nominal here is 50, so a reading is OK only near pintValor 5000; e.g. 5004
                ' gives Erro -0.04.
                Erro = 50 - (pintValor / 100)
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtSpan5V.BackColor = DefColorError
                Else
                    txtSpan5V.BackColor = DefColorOK
                End If
                txtSpan5V.Text = pintValor / 100

                If pintValorAD < 60892 Or pintValorAD > 61334 Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If
                txtSpanAD5V.Text = pintValorAD

            Case 6
                Erro = 250 - (pintValor / 100)
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtSpan250Vca.BackColor = DefColorError
                Else
                    txtSpan250Vca.BackColor = DefColorOK
                End If
                txtSpan250Vca.Text = pintValor / 100
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpan250Vca_AD.BackColor = DefColorError
                Else
                    txtSpan250Vca_AD.BackColor = DefColorOK
                End If
                txtSpan250Vca_AD.Text = pintValorAD

            Case 7
                ' Only the scaled value is checked for index 7, and pintValorAD is ignored.
                Erro = 20 - (pintValor / 100)
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtCorrPT100_20mA.BackColor = DefColorError
                Else
                    txtCorrPT100_20mA.BackColor = DefColorOK
                End If
                txtCorrPT100_20mA.Text = pintValor / 100

            Case 8
                Erro = 150 - (pintValor / 100)
                ' Index 8 allows just ±0.02 around 150, so pintValor 15003 gives Erro -0.03 and is
                ' marked as an error.
                If Erro > 0.02 Or Erro < -0.02 Then
                    txtSpan150mV.BackColor = DefColorError
                Else
                    txtSpan150mV.BackColor = DefColorOK
                End If
                txtSpan150mV.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanAD150mV.BackColor = DefColorError
                Else
                    txtSpanAD150mV.BackColor = DefColorOK
                End If
                txtSpanAD150mV.Text = pintValorAD

            Case 9
                ' Index 9 compares against 800 with no AD check; pintValor 80004 shows 800.04 and
                ' passes.
                Erro = 800 - (pintValor / 100)
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtPT100_800C.BackColor = DefColorError
                Else
                    txtPT100_800C.BackColor = DefColorOK
                End If
                txtPT100_800C.Text = pintValor / 100

            Case 10
                Erro = 5 - (pintValor / 100)
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtSpan5Aca.BackColor = DefColorError
                Else
                    txtSpan5Aca.BackColor = DefColorOK
                End If
                txtSpan5Aca.Text = pintValor / 100
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpan5Aca_AD.BackColor = DefColorError
                Else
                    txtSpan5Aca_AD.BackColor = DefColorOK
                End If
                txtSpan5Aca_AD.Text = pintValorAD

            Case 11
                ' Indexes 11 and 13 show the scaled value without judging it; only the AD count is
                ' colored, OK from 58000 to 65000.
                txtSpanS1AnaTensao.Text = pintValor / 100
                If pintValorAD < 58000 Or pintValorAD > 65000 Then
                    txtSpanS1AnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanS1AnaTensaoAD.BackColor = DefColorOK
                End If
                txtSpanS1AnaTensaoAD.Text = pintValorAD

            Case 12
                ' Indexes 12 and 14 show pintValor unscaled. Their accepted AD counts are small: 0
                ' to 2 for index 12 and 1 to 3 for index 14.
                txtSpanS1AnaCorrente.Text = pintValor
                If pintValorAD < 0 Or pintValorAD > 2 Then
                    txtSpanS1AnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanS1AnaCorrenteAD.BackColor = DefColorOK
                End If
                txtSpanS1AnaCorrenteAD.Text = pintValorAD

            Case 13
                txtSpanS2AnaTensao.Text = pintValor / 100
                If pintValorAD < 58000 Or pintValorAD > 65000 Then
                    txtSpanS2AnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanS2AnaTensaoAD.BackColor = DefColorOK
                End If
                txtSpanS2AnaTensaoAD.Text = pintValorAD

            Case 14
                txtSpanS2AnaCorrente.Text = pintValor
                If pintValorAD < 1 Or pintValorAD > 3 Then
                    txtSpanS2AnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanS2AnaCorrenteAD.BackColor = DefColorOK
                End If

                txtSpanS2AnaCorrenteAD.Text = pintValorAD

            ' Empty cases match their index and do nothing, so such readings leave every box
            ' unchanged.
            Case 15
            Case 16
            Case 17
            Case 18
            Case 19
            Case 20
            Case 21
            Case 22
            Case 23
            Case 24
            Case 25
            Case 26
            Case 27
            Case 28

            Case 29

            Case 30
                ' The count is read as a 16-bit two's-complement number: values from 32768 up
                ' become negative, e.g. 65450 becomes (65536 - 65450) * -1 = -86, which is OK, and
                ' 65400 becomes -136, which is an error. Values below 32768 are kept as they are.
                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100_75mA.Text = pintValorAD

            Case 31
                ' Index 31 is nominal 70 ±0.05 with an AD window of 43171 to 43334; e.g. pintValor
                ' 7003 with AD 43250 colors both boxes OK.
                Erro = 70 - (pintValor / 100)
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtSpanPT100_75mV.BackColor = DefColorError
                Else
                    txtSpanPT100_75mV.BackColor = DefColorOK
                End If
                txtSpanPT100_75mV.Text = pintValor / 100

                If pintValorAD < 43171 Or pintValorAD > 43334 Then
                    txtSpanPT100_AD75mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD75mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD75mV.Text = pintValorAD

            ' Index 32 uses the same signed conversion as index 30 but fills txtZeroPT100AD_75mA.
            ' passDataADLogger requires that box, so this reading (or index 50 or 66) must arrive
            ' before logging.
            Case 32
                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100AD_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100AD_75mA.Text = pintValorAD

            Case 33
                Erro = 35 - (pintValor / 100)
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtSpanPT100_35mV.BackColor = DefColorError
                Else
                    txtSpanPT100_35mV.BackColor = DefColorOK
                End If
                txtSpanPT100_35mV.Text = pintValor / 100

                ' The AD window 29000 to 32700 is shared with several other indexes (2, 6, 8, 10,
                ' 33, 51).
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanPT100_AD35mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD35mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD35mV.Text = pintValorAD
            Case 34
            Case 35
            Case 36

            Case 37

            Case 38
            Case 39
            Case 40
            Case 41
            Case 42
            Case 43
            Case 44
            Case 45
            Case 46
            Case 47
            Case 48
            Case 49
            Case 50
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtZeroPT100_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100_75mA.Text = pintValor / 100

                ' Index 50 writes the raw count into the same box as indexes 32 and 66, but judges
                ' it against 2862 to 2883 instead of ±100. Whichever of these indexes arrives last
                ' decides both the text and the color of that box.
                If pintValorAD < 2862 Or pintValorAD > 2883 Then
                    txtZeroPT100AD_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100AD_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100AD_75mA.Text = pintValorAD

            Case 51
                If Erro > 0.05 Or Erro < -0.05 Then
                    txtZeroPT100_35mA.BackColor = DefColorError
                Else
                    txtZeroPT100_35mA.BackColor = DefColorOK
                End If
                txtZeroPT100_35mA.Text = pintValor / 100

                ' Index 51 colors its AD box only from the raw count, using the 29000 to 32700
                ' window.
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtZeroPT100_AD35mA.BackColor = DefColorError
                Else
                    txtZeroPT100_AD35mA.BackColor = DefColorOK
                End If
                txtZeroPT100_AD35mA.Text = pintValorAD

            Case 52
            Case 53
            Case 54
            Case 55
            Case 56
            Case 57
            Case 58
            Case 59
            Case 60

            Case 61
            Case 62
            Case 63
            Case 64
            Case 65

            Case 66
                ' Same signed conversion and ±100 limit as index 32, writing to the same box, so
                ' the two indexes overwrite each other.
                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100AD_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100AD_75mA.Text = pintValorAD
            Case 67
            Case 68
            Case 69
            Case 70

            Case 71

            Case 72
            Case 73
            Case 74
            Case 75
            Case 76
            Case 77
            Case 78
            Case 79
            Case 80
            Case 81
        End Select

    End Sub

    ''' <summary>
    ''' Queues the command with code byte &amp;H1 and CommandIndex 305; nothing happens while
    ''' offline. Each handler grows gAsyncCmmdSend by one with ReDim Preserve and fills only the new
    ''' last record, so the array must already be dimensioned, because UBound raises an exception
    ''' otherwise.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim LngAsync As Long
        Dim tempStr As String

        If (gintOnLineStatus And 1) Then
            LngAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngAsync)
            ' Eight-character frame: device ID, "@", the password split into a high and a low
            ' byte, the code byte and three zero bytes. For example, password 1234 gives Chr(4) &
            ' Chr(210) because 1234 \ 256 = 4 and 1234 Mod 256 = 210.
            tempStr = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(LngAsync).Buffer = tempStr
            ' The 1000 timeout and the CommandIndex travel with the record; whatever drains
            ' gAsyncCmmdSend uses them.
            gAsyncCmmdSend(LngAsync).TimeOut = 1000
            gAsyncCmmdSend(LngAsync).CommandIndex = 305
        End If
    End Sub

    ''' <summary>
    ''' Same frame and queueing as cmdZero, with code byte &amp;H7 and CommandIndex 306.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim LngAsync As Long
        Dim tempStr As String

        If (gintOnLineStatus And 1) Then
            LngAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngAsync)
            tempStr = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H7) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(LngAsync).Buffer = tempStr
            gAsyncCmmdSend(LngAsync).TimeOut = 1000
            gAsyncCmmdSend(LngAsync).CommandIndex = 306
        End If
    End Sub

    ''' <summary>
    ''' Same frame and queueing, with code byte &amp;H8 and CommandIndex 307.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim LngAsync As Long
        Dim tempStr As String

        If (gintOnLineStatus And 1) Then
            LngAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngAsync)
            tempStr = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H8) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(LngAsync).Buffer = tempStr
            gAsyncCmmdSend(LngAsync).TimeOut = 1000
            gAsyncCmmdSend(LngAsync).CommandIndex = 307
        End If
    End Sub

    ''' <summary>
    ''' Same frame and queueing, with code byte &amp;H9 and CommandIndex 308.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click
        Dim LngAsync As Long
        Dim tempStr As String

        If (gintOnLineStatus And 1) Then
            LngAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngAsync)
            tempStr = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H9) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(LngAsync).Buffer = tempStr
            gAsyncCmmdSend(LngAsync).TimeOut = 1000
            gAsyncCmmdSend(LngAsync).CommandIndex = 308
        End If
    End Sub

End Class
