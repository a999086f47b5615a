' Calibration form code that shows readings returned by the device, colours each reading against
' its tolerance, queues calibration commands and finally logs the approved AD values. The click
' handlers append command frames to the shared gAsyncCmmdSend queue, tagging each with a
' CommandIndex. SubAtualizaValorCalib takes a channel index, a value in hundredths and a raw AD
' count, then writes them into text boxes and paints each box DefColorOK or DefColorError.
' passDataADLogger reads those same boxes back, using their Text as values and their BackColor as
' the pass/fail state, and forwards everything to frmADLogger.WUC401_ADLog. With Option Strict
' Off, the Text-to-Integer assignments and the numeric-to-Text assignments below compile as
' implicit conversions.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Logs nothing unless all twenty listed boxes hold text; if any is empty the method returns
    ''' without a message. Once they are filled, the user picks Yes, No or Cancel, and only Yes or
    ''' No lead to a log call.
    ''' </summary>
    Private Sub passDataADLogger()
        ' Approval flag forwarded to the logger: 1 after Yes, 0 after No.
        Dim User_Aprov As Integer

        'Perguntar qual o estado de aprovação do equipamento
        If (Me.txtZero10V.Text <> "") And (Me.txtZero5V.Text <> "") And (Me.txtZero150mV.Text <> "") And (Me.txtZero75mV.Text <> "") And (Me.txtZero35mV.Text <> "") _
        And (Me.txtCorr20mA.Text <> "") And (Me.txtZero250Vcc.Text <> "") And (Me.txtZero5Aca.Text <> "") And (Me.txtSpanAD10V.Text <> "") And (Me.txtSpanAD5V.Text <> "") And (Me.txtSpanAD35mV.Text <> "") _
        And (Me.txtSpanAD75mV.Text <> "") And (Me.txtCorrPT100_20mA.Text <> "") And (Me.txtZeroPT100AD_75mA.Text <> "") And (Me.txtSpanPT100_AD75mV.Text <> "") And (Me.txtZero250Vca.Text <> "") And (Me.txtSpan250Vca_AD.Text <> "") And (Me.txtSpan5Aca_AD.Text <> "") And (Me.txtSpanS1AnaCorrenteAD.Text <> "") And (Me.txtSpanS2AnaCorrenteAD.Text <> "") Then

            Dim Resposta_Aprov As DialogResult = New DialogResult
            Resposta_Aprov = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                           "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                                           "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                                           "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                                           "não registrar valores ainda.", _
                                           "Atenção", _
                                           MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            ' The box offers only Yes, No and Cancel, and closing it without choosing also returns
            ' Cancel, so User_Aprov is always set before it is used below.
            If Resposta_Aprov = DialogResult.Yes Then
                User_Aprov = 1
            ElseIf Resposta_Aprov = DialogResult.No Then
                User_Aprov = 0
            ElseIf Resposta_Aprov = DialogResult.Cancel Then
                Exit Sub
            End If

            ' strStatus comes from the box colours, not from the numbers, so it reflects the
            ' tolerance checks made when the boxes were last filled.
            Dim strStatus As String

            'Perguntar qual o estado de aprovação do equipamento
            If (txtZero10V.BackColor = DefColorOK) And (txtZero5V.BackColor = DefColorOK) And (txtZero150mV.BackColor = DefColorOK) And (txtZero75mV.BackColor = DefColorOK) And (txtZero35mV.BackColor = DefColorOK) _
                And (txtCorr20mA.BackColor = DefColorOK) And (txtZero250Vcc.BackColor = DefColorOK) And (txtZero5Aca.BackColor = DefColorOK) And (txtSpanAD10V.BackColor = DefColorOK) And (txtSpanAD5V.BackColor = DefColorOK) And (txtSpanAD35mV.BackColor = DefColorOK) _
                And (txtSpanAD75mV.BackColor = DefColorOK) And (txtCorrPT100_20mA.BackColor = DefColorOK) And (txtZeroPT100AD_75mA.BackColor = DefColorOK) And (txtSpanPT100_AD75mV.BackColor = DefColorOK) And (txtZero250Vca.BackColor = DefColorOK) And (txtSpan250Vca_AD.BackColor = DefColorOK) And (txtSpan5Aca_AD.BackColor = DefColorOK) And (txtSpanS1AnaCorrenteAD.BackColor = DefColorOK) And (txtSpanS2AnaCorrenteAD.BackColor = DefColorOK) Then
                ' "VERDE" is chosen only when every one of the twenty boxes is DefColorOK; a
                ' single DefColorError box gives "VERMELHO".
                strStatus = "VERDE"
            Else
                strStatus = "VERMELHO"
            End If

            Dim myCalibZero10V As Integer
            Dim myCalibZero5V As Integer
            Dim myCalibZero150mV As Integer
            Dim myCalibZero75mV As Integer
            Dim myCalibZero35mV As Integer
            Dim myCalibZero20mA As Integer
            Dim myCalibZero250Vcc As Integer
            Dim myCalibZero5Aca As Integer

            Dim myCalibSpanAD10V As Integer
            Dim myCalibSpanAD5V As Integer
            Dim myCalibSpanAD35mV As Integer
            Dim myCalibSpanAD75mV As Integer

            Dim myCalibSpanADCorr20mA As Integer
            Dim myCalibSpanADzero75mA As Integer
            Dim myCalibSpanADpt100_75mV As Integer
            Dim myCalibSpanAD250Vca As Integer
            Dim myCalibSpanAD250Vca_AD As Integer
            Dim myCalibSpanAD5Aca As Integer
            Dim myCalibSpanADS1cor As Integer
            Dim myCalibSpanADS2cor As Integer

            ' Each Text is converted implicitly to Integer. Text that is not numeric raises a
            ' conversion exception here, so the emptiness test above does not by itself guarantee
            ' a value.
            myCalibZero10V = txtZero10V.Text
            myCalibZero5V = txtZero5V.Text
            myCalibZero150mV = txtZero150mV.Text
            myCalibZero75mV = txtZero75mV.Text
            myCalibZero35mV = txtZero35mV.Text
            ' The variable names do not match the boxes one to one (txtCorr20mA feeds
            ' myCalibZero20mA, txtZero250Vca feeds myCalibSpanAD250Vca). Only the argument order
            ' in the WUC401_ADLog call decides where each value lands.
            myCalibZero20mA = txtCorr20mA.Text
            myCalibZero250Vcc = txtZero250Vcc.Text
            myCalibZero5Aca = txtZero5Aca.Text
            myCalibSpanAD10V = txtSpanAD10V.Text
            myCalibSpanAD5V = txtSpanAD5V.Text
            myCalibSpanAD35mV = txtSpanAD35mV.Text
            myCalibSpanAD75mV = txtSpanAD75mV.Text
            myCalibSpanADCorr20mA = txtCorrPT100_20mA.Text
            myCalibSpanADzero75mA = txtZeroPT100AD_75mA.Text
            myCalibSpanADpt100_75mV = txtSpanPT100_AD75mV.Text
            myCalibSpanAD250Vca = txtZero250Vca.Text
            myCalibSpanAD250Vca_AD = txtSpan250Vca_AD.Text
            myCalibSpanAD5Aca = txtSpan5Aca_AD.Text
            myCalibSpanADS1cor = txtSpanS1AnaCorrenteAD.Text
            myCalibSpanADS2cor = txtSpanS2AnaCorrenteAD.Text

            Dim lngIDFirmware As Integer = 0
            Dim lngIDHardware As Integer = 0
            Dim intNumero As Integer = 0

            Dim strFirmware As String = ""
            ' The firmware string is built only when FunGetFirmwareVersion returns False; for
            ' outputs 2, 1 and 5 it becomes "2.1.5". On True it stays empty.
            If FunGetFirmwareVersion(lngIDFirmware, lngIDHardware, intNumero) = False Then
                strFirmware = lngIDFirmware & "." & lngIDHardware & "." & intNumero
            Else
                strFirmware = ""
            End If

            Dim strSoftware As String = My.Application.Info.Version.Major & _
                    "." & My.Application.Info.Version.Minor & _
                    "." & My.Application.Info.Version.Build & _
                    "." & My.Application.Info.Version.Revision

            Dim lngID As Integer = 0
            Dim strNomeEquipamento As String = ""
            ' Supplies the equipment ID that is passed first to the logger.
            Sub_GetIDandNomeEqui(lngID, strNomeEquipamento)

            ' The serial number comes from the nUDSerial up-down control and is converted
            ' implicitly to the parameter type. The twenty integers follow the order of the checks
            ' above, with the firmware and software strings last.
            Call frmADLogger.WUC401_ADLog(lngID, nUDSerial.Value, User_Aprov, strStatus, myCalibZero10V, myCalibZero5V, myCalibZero150mV, myCalibZero75mV, myCalibZero35mV, myCalibZero20mA, myCalibZero250Vcc, myCalibZero5Aca, myCalibSpanAD10V, myCalibSpanAD5V, myCalibSpanAD35mV, myCalibSpanAD75mV, myCalibSpanADCorr20mA, myCalibSpanADzero75mA, myCalibSpanADpt100_75mV, myCalibSpanAD250Vca, myCalibSpanAD250Vca_AD, myCalibSpanAD5Aca, myCalibSpanADS1cor, myCalibSpanADS2cor, strFirmware, strSoftware)
        End If

    End Sub

    ''' <summary>
    ''' Updates one calibration channel, chosen by pintIndex. pintValor is a reading in hundredths:
    ''' a nominal-minus-reading difference outside a per-case tolerance paints the value box
    ''' DefColorError, otherwise DefColorOK. pintValorAD is checked against a fixed inclusive window
    ''' of counts. Index values without a case leave the form untouched.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        'http://stackoverflow.com/questions/51364/stand-alone-constants-vs-class-based-enums

        Dim sngRange As Single = 0
        Dim intIDEquipamento As Integer = 0
        Dim strEquipamento As String = ""

        ' intIDEquipamento is consulted only in case 3 to choose that channel's nominal value.
        Sub_GetIDandNomeEqui(intIDEquipamento, strEquipamento)

        Dim lngIDFirmware As Integer = 0
        Dim lngIDHardware As Integer = 0
        Dim intNumero As Integer = 0

        FunGetFirmwareVersion(lngIDFirmware, lngIDHardware, intNumero)

        ' Most cases use the same pattern: difference = nominal - pintValor / 100, stored as
        ' Single, then compared with ± tolerance.
        Select Case pintIndex
            ' Nominal 10 with tolerance 0.05: pintValor 998 gives 10 - 9.98 = 0.02, which is OK,
            ' while 990 gives 0.1, which is an error.
            Case 1
                'Faixa máxima de 5 a 15 V
                '    10000
                '    9,9
                '10000 - 9,9 = 0,1
                sngRange = CSng(10 - pintValor / 100)
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                ' Floating division, so 998 is shown as 9.98 with the decimal separator of the
                ' current culture.
                txtSpan10V.Text = pintValor / 100

                'Teste de range
                If (pintValorAD < 60895 Or pintValorAD > 61338) Then
                    ' The AD count is accepted from 60895 to 61338 inclusive.
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If
                txtSpanAD10V.Text = pintValorAD

            ' Nominal 250 with tolerance 0.05, so pintValor 24998 gives 0.02, which is OK.
            Case 2
                'Faixa máxima de 250 a 270
                '   25000
                '   249,98
                '25000 - 249,98 = 0,02
                sngRange = CSng(250 - pintValor / 100)
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtSpan250Vcc.BackColor = DefColorError
                Else
                    txtSpan250Vcc.BackColor = DefColorOK
                End If
                txtSpan250Vcc.Text = pintValor / 100

                'Teste de range
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    ' The 29000 to 32700 window is also used by cases 6, 8, 10, 33 and 51.
                    txtSpan250Vcc_AD.BackColor = DefColorError
                Else
                    txtSpan250Vcc_AD.BackColor = DefColorOK
                End If

                txtSpan250Vcc_AD.Text = pintValorAD

            Case 3
                ' The nominal is 88 only for frmWU_701_SAP_Brasil; both remaining branches use 75.
                ' For example, 8798 on that equipment gives 0.02, which is OK.
                If intIDEquipamento = enumFrmWUCSAP.frmWU_701_SAP_Brasil Then
                    '    8800
                    '    87,98
                    '8800 - 8798 = 0,02
                    sngRange = CSng(88 - pintValor / 100)
                ElseIf intIDEquipamento = enumFrmWUCSAP.frmWUC_701_CO_GasSimulator Or intIDEquipamento = enumFrmWUCSAP.frmWUC_401_GasSimulator Then
                    sngRange = CSng(75 - pintValor / 100)
                Else
                    sngRange = CSng(75 - pintValor / 100)
                End If

                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtSpan75mV.BackColor = DefColorError
                Else
                    txtSpan75mV.BackColor = DefColorOK
                End If
                txtSpan75mV.Text = pintValor / 100

                'Teste de range
                If pintValorAD < 61425 Or pintValorAD > 61461 Then
                    txtSpanAD75mV.BackColor = DefColorError
                Else
                    txtSpanAD75mV.BackColor = DefColorOK
                End If

                txtSpanAD75mV.Text = pintValorAD
            ' Nominal 35 with a tighter tolerance of 0.03: 3498 gives 0.02, which is OK, while
            ' 3495 gives 0.05, which is an error.
            Case 4
                '    3500     ' limite de 30 a 30mV para cima ou para baixo
                '    34,98
                '3500 - 3498 = 0,02
                sngRange = CSng(35 - pintValor / 100)
                If sngRange > 0.03 Or sngRange < -0.03 Then
                    txtSpan35mV.BackColor = DefColorError
                Else
                    txtSpan35mV.BackColor = DefColorOK
                End If
                txtSpan35mV.Text = pintValor / 100

                'Teste de range
                If pintValorAD < 57329 Or pintValorAD > 57387 Then
                    ' The AD count is accepted from 57329 to 57387.
                    txtSpanAD35mV.BackColor = DefColorError
                Else
                    txtSpanAD35mV.BackColor = DefColorOK
                End If

                txtSpanAD35mV.Text = pintValorAD

            ' The nominal is 50, so an exact reading arrives as pintValor 5000; 4995 gives a
            ' difference of 0.05.
            Case 5
                ' 5000 - 4995 = 0,05
                sngRange = CSng(50 - pintValor / 100)
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtSpan5V.BackColor = DefColorError
                Else
                    txtSpan5V.BackColor = DefColorOK
                End If
                txtSpan5V.Text = pintValor / 100

                'Teste de range
                If pintValorAD < 60892 Or pintValorAD > 61334 Then
                    ' The AD count is accepted from 60892 to 61334.
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If
                txtSpanAD5V.Text = pintValorAD

            ' Same nominal, tolerance and AD window as case 2, but written to the Vca boxes.
            Case 6
                'Faixa máxima de 250 a 270
                '   25000
                '   249,98
                '25000 - 249,98 = 0,02
                sngRange = CSng(250 - pintValor / 100)
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtSpan250Vca.BackColor = DefColorError
                Else
                    txtSpan250Vca.BackColor = DefColorOK
                End If
                txtSpan250Vca.Text = pintValor / 100

                'Teste de range
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpan250Vca_AD.BackColor = DefColorError
                Else
                    txtSpan250Vca_AD.BackColor = DefColorOK
                End If

                txtSpan250Vca_AD.Text = pintValorAD
            ' Nominal 20 with tolerance 0.05. pintValorAD is ignored here, and txtCorrPT100_20mA
            ' is the only box this case touches.
            Case 7
                '    19,98
                '2000 - 1998 = 0,02
                sngRange = CSng(20 - pintValor / 100)
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtCorrPT100_20mA.BackColor = DefColorError
                Else
                    txtCorrPT100_20mA.BackColor = DefColorOK
                End If
                txtCorrPT100_20mA.Text = pintValor / 100

                'Não tem range
            Case 8

                '    15000     ' limite de 15 a 20mV para cima ou para baixo
                '    149,98
                '15000 - 14998 = 0,02
                sngRange = CSng(150 - pintValor / 100)
                If sngRange > 0.02 Or sngRange < -0.02 Then
                    txtSpan150mV.BackColor = DefColorError
                Else
                    txtSpan150mV.BackColor = DefColorOK
                End If
                txtSpan150mV.Text = pintValor / 100
                'Teste de range
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanAD150mV.BackColor = DefColorError
                Else
                    txtSpanAD150mV.BackColor = DefColorOK
                End If
                txtSpanAD150mV.Text = pintValorAD
            ' Nominal 800, so an exact reading arrives as pintValor 80000. pintValorAD is ignored
            ' here.
            Case 9
                ' 80000
                ' 79,98
                ' 80000 - 799980 = 0,02
                sngRange = CSng(800 - pintValor / 100)
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtPT100_800C.BackColor = DefColorError
                Else
                    txtPT100_800C.BackColor = DefColorOK
                End If
                txtPT100_800C.Text = pintValor / 100
                'Não tem range
            Case 10
                ' 05000
                ' 04,98
                ' 05000 - 4,98 = 0,02
                sngRange = CSng(5 - pintValor / 100)
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtSpan5Aca.BackColor = DefColorError
                Else
                    txtSpan5Aca.BackColor = DefColorOK
                End If
                txtSpan5Aca.Text = pintValor / 100
                'Teste de range
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpan5Aca_AD.BackColor = DefColorError
                Else
                    txtSpan5Aca_AD.BackColor = DefColorOK
                End If
                txtSpan5Aca_AD.Text = pintValorAD

            ' No tolerance test on the value, which is only displayed divided by 100. Only the AD
            ' count is judged, accepted from 58000 to 65000.
            Case 11
                txtSpanS1AnaTensao.Text = pintValor / 100
                If pintValorAD < 58000 Or pintValorAD > 65000 Then
                    txtSpanS1AnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanS1AnaTensaoAD.BackColor = DefColorOK
                End If
                txtSpanS1AnaTensaoAD.Text = pintValorAD
            Case 12
                ' Unlike case 11, the value is shown as received, not divided by 100. The AD count
                ' must be 0, 1 or 2.
                txtSpanS1AnaCorrente.Text = pintValor
                'Corrente para simulador
                If pintValorAD < 0 Or pintValorAD > 2 Then
                    txtSpanS1AnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanS1AnaCorrenteAD.BackColor = DefColorOK
                End If
                txtSpanS1AnaCorrenteAD.Text = pintValorAD

            Case 13
                ' Mirrors case 11 for the second output.
                txtSpanS2AnaTensao.Text = pintValor / 100
                If pintValorAD < 58000 Or pintValorAD > 65000 Then
                    txtSpanS2AnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanS2AnaTensaoAD.BackColor = DefColorOK
                End If
                txtSpanS2AnaTensaoAD.Text = pintValorAD

            Case 14
                ' Mirrors case 12, but the accepted AD counts are 1, 2 or 3.
                txtSpanS2AnaCorrente.Text = pintValor
                'Corrente para simulador
                If pintValorAD < 1 Or pintValorAD > 3 Then
                    txtSpanS2AnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanS2AnaCorrenteAD.BackColor = DefColorOK
                End If
                txtSpanS2AnaCorrenteAD.Text = pintValorAD

            ' Reads the AD count as a signed 16-bit value. For example, 65530 becomes (65536 -
            ' 65530) * -1 = -6, while 0 to 32767 are kept as they are. The result must lie between
            ' -100 and 100.
            Case 30
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100_75mA.Text = pintValorAD

            ' Nominal 70 with tolerance 0.05: 6995 gives 0.05.
            Case 31
                '70000
                '69,95
                '70000 - 69.95 = 0,05
                sngRange = CSng(70 - pintValor / 100)
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtSpanPT100_75mV.BackColor = DefColorError
                Else
                    txtSpanPT100_75mV.BackColor = DefColorOK
                End If
                txtSpanPT100_75mV.Text = pintValor / 100

                'Teste de range
                If pintValorAD < 43171 Or pintValorAD > 43334 Then
                    txtSpanPT100_AD75mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD75mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD75mV.Text = pintValorAD
            ' Same signed conversion and ±100 window as case 30, but the result goes to
            ' txtZeroPT100AD_75mA, one of the boxes passDataADLogger requires.
            Case 32
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100AD_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100AD_75mA.Text = pintValorAD

            ' Nominal 35 with tolerance 0.05, AD count from 29000 to 32700.
            Case 33
                sngRange = CSng(35 - pintValor / 100)
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtSpanPT100_35mV.BackColor = DefColorError
                Else
                    txtSpanPT100_35mV.BackColor = DefColorOK
                End If
                txtSpanPT100_35mV.Text = pintValor / 100

                'Teste de range
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanPT100_AD35mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD35mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD35mV.Text = pintValorAD

            ' Also writes txtZeroPT100AD_75mA, here with the AD count unconverted and accepted
            ' from 2862 to 2883. Whichever of cases 32, 50 and 66 runs last decides what the
            ' logger reads from that box.
            Case 50
                '70000
                '69,95
                '70000 - 69.95 = 0,05
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtZeroPT100_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100_75mA.Text = pintValor / 100

                'Teste de range
                If pintValorAD < 2862 Or pintValorAD > 2883 Then
                    txtZeroPT100AD_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100AD_75mA.BackColor = DefColorOK
                End If

                txtZeroPT100AD_75mA.Text = pintValorAD

            Case 51
                ' 05000 - 4,98 = 0,02
                If sngRange > 0.05 Or sngRange < -0.05 Then
                    txtZeroPT100_35mA.BackColor = DefColorError
                Else
                    txtZeroPT100_35mA.BackColor = DefColorOK
                End If
                txtZeroPT100_35mA.Text = pintValor / 100

                'Teste de range
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtZeroPT100_AD35mA.BackColor = DefColorError
                Else
                    txtZeroPT100_AD35mA.BackColor = DefColorOK
                End If

                txtZeroPT100_AD35mA.Text = pintValorAD

            ' Identical to case 32, with the same box, conversion and window.
            Case 66

                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100AD_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100AD_75mA.Text = pintValorAD

            Case Else
                'Nada
        End Select

    End Sub

    ''' <summary>
    ''' Queues the zero command only when bit 0 of gintOnLineStatus is set; otherwise the click does
    ''' nothing.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim lngArrayCount As Long = 0
        Dim strCommnStream As String = ""

        'verifica estado da porta
        If (gintOnLineStatus And 1) <> 0 Then
            ' Grows the shared queue by one slot; ReDim Preserve keeps the entries already queued,
            ' and the new last slot is filled below.
            lngArrayCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArrayCount)

            ' An 8-character frame: device ID, "@", password high byte, password low byte,
            ' sub-command 1, then three zero bytes. A password of 1234 splits into 1234 \ 256 = 4
            ' and 1234 Mod 256 = 210, so the split holds for passwords from 0 to 65535.
            strCommnStream = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngArrayCount).Buffer = strCommnStream
            gAsyncCmmdSend(lngArrayCount).TimeOut = 1000
            ' CommandIndex 305 tags this entry so the sender can tell which command a reply or
            ' timeout belongs to.
            gAsyncCmmdSend(lngArrayCount).CommandIndex = 305
        End If
    End Sub

    ''' <summary>
    ''' Same frame and queueing as cmdZero_Click, but with sub-command 7 and CommandIndex 306.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim lngArrayCount As Long = 0
        Dim strCommnStream As String = ""

        'verifica estado da porta
        If (gintOnLineStatus And 1) <> 0 Then
            lngArrayCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArrayCount)

            ' Chr turns values from 128 to 255 into characters through the system ANSI code page,
            ' so the password bytes depend on that conversion.
            strCommnStream = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(7) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngArrayCount).Buffer = strCommnStream
            gAsyncCmmdSend(lngArrayCount).TimeOut = 1000
            gAsyncCmmdSend(lngArrayCount).CommandIndex = 306
        End If
    End Sub

    ''' <summary>
    ''' Same frame and queueing as cmdZero_Click, but with sub-command 8 and CommandIndex 307.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim lngArrayCount As Long = 0
        Dim strCommnStream As String = ""

        'verifica estado da porta
        If (gintOnLineStatus And 1) <> 0 Then
            lngArrayCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArrayCount)

            strCommnStream = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(8) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngArrayCount).Buffer = strCommnStream
            gAsyncCmmdSend(lngArrayCount).TimeOut = 1000
            gAsyncCmmdSend(lngArrayCount).CommandIndex = 307
        End If
    End Sub

End Class
