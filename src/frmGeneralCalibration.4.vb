' Collects the calibration results typed into this form's text boxes and passes them, with
' firmware and application version strings, to an ADLogger form routine chosen by the connected
' equipment's ID. The firmware version and equipment ID are read first through Mod_Comm. The
' routine then goes ahead only if the firmware is at least 2.9, every required box is filled, and
' the operator confirms the outcome in a Yes/No/Cancel dialog. The operator's answer becomes a
' pass flag, and a separate colour verdict comes from the box backgrounds, so both judgements are
' logged side by side. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

#Region "Passa os dados da calibração para a tabela do ADLogger"
    ''' <summary>
    ''' The sub does nothing and shows no message in three cases: the firmware is older than 2.9,
    ''' the ID is neither 5 nor 6, or any required box is empty. The caller cannot tell which of
    ''' these cases stopped it.
    ''' </summary>
    Private Sub passDataADLogger()
        ' These start at 0 and are filled ByRef by FunGetFirmwareVersion. If the call leaves them
        ' unchanged, the version gate below fails and nothing is logged.
        Dim FWVerMaj, FWVerMin, FWVerBui As Integer
        Dim FWVerString As String = ""
        ' The version string is built only when FunGetFirmwareVersion returns False, and stays
        ' empty when it returns True. The version gate further down reads the three numbers
        ' whatever the call returned.
        If Not Mod_Comm.FunGetFirmwareVersion(FWVerMaj, FWVerMin, FWVerBui) Then
            ' Joins the three parts with dots, for example major 2, minor 9, build 3 gives
            ' "2.9.3", which is later logged next to the application version.
            FWVerString = FWVerMaj & "." & FWVerMin & "." & FWVerBui
        Else
            FWVerString = ""
        End If
        Dim ID As Integer = 0
        Dim Name As String = ""
        ' ID and Name are ByRef outputs; only ID is used, to choose the device branch. ID starts
        ' at 0, which matches neither branch, so an unchanged ID means no logging.
        Mod_Comm.Sub_GetIDandNomeEqui(ID, Name)
        ' These Integers are filled later by implicit conversion from the text boxes, so each
        ' holds the rounded numeric value of its box at the moment of logging.
        Dim ADZero10V, ADZero5V, ADZero20mA, ADZero176mV, ADZero88mV, ADZero44mV,
            ADSpanSAnaCorrenteAD, ADSpanAD176mV, ADSpanAD44mV, ADSpanAD88mV,
            ADSpanAD10V, ADSpanAD5V, ADZeroPT100AD_1, ADZeroCu10AD, ADSpanPT100_AD620mV, ADSpanCu10AD As Integer
        'CorrenteAD
        Dim ADSpanCorrenteAD_20mA_C1, ADSpanCorrenteAD_20mA_C2, ADSpanCorrenteAD_20mA_C3, ADSpanCorrenteAD_20mA_C4,
            ADSpanCorrenteAD_20mA_C5, ADSpanCorrenteAD_20mA_C6, ADSpanCorrenteAD_20mA_C7, ADSpanCorrenteAD_20mA_C8,
            ADSpanCorrenteAD_20mA_C9, ADSpanCorrenteAD_20mA_C10, ADSpanCorrenteAD_20mA_C11, ADSpanCorrenteAD_20mA_C12,
            ADSpanCorrenteAD_20mA_C13, ADSpanCorrenteAD_20mA_C14, ADSpanCorrenteAD_20mA_C15,
            ADSpanCorrenteAD_20mA_C16 As Integer
        ' Kept as a String, so the temperature reading is passed exactly as displayed instead of
        ' going through integer conversion like the AD counts.
        Dim TempValue_ADTemp1_Pt100_C As String
        ' Firmware gate: 2.9.x and 3.0.x pass, 2.8.x fails. VB's Or evaluates both sides, which
        ' has no side effects here.
        If (FWVerMaj > 2 Or (FWVerMaj = 2 And FWVerMin >= 9)) Then
            ' ID 5 logs all sixteen current channels (C1 to C16). The ID 6 branch below logs only
            ' the first ten.
            If ID = 5 Then 'WUI211-16
                'V1.2.0 - Modificação para permitir verificar se todas as calibrações foram realizadas antes de salvar o log
                If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero88mV.Text <> "" And txtZero44mV.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanAD88mV.Text <> "" And txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtZero20mA.Text <> "" And txtSpanSAnaCorrenteAD.Text <> "" And txtZero176mV.Text <> "" And txtSpanAD176mV.Text <> "" And txtPT100_1Temp_Out.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanCorrenteAD_20mA_C2.Text <> "" And txtSpanCorrenteAD_20mA_C3.Text <> "" And txtSpanCorrenteAD_20mA_C4.Text <> "" And txtSpanCorrenteAD_20mA_C5.Text <> "" And txtSpanCorrenteAD_20mA_C6.Text <> "" And txtSpanCorrenteAD_20mA_C7.Text <> "" And txtSpanCorrenteAD_20mA_C8.Text <> "" And txtSpanCorrenteAD_20mA_C9.Text <> "" And txtSpanCorrenteAD_20mA_C10.Text <> "" And txtSpanCorrenteAD_20mA_C11.Text <> "" And txtSpanCorrenteAD_20mA_C12.Text <> "" And txtSpanCorrenteAD_20mA_C13.Text <> "" And txtSpanCorrenteAD_20mA_C14.Text <> "" And txtSpanCorrenteAD_20mA_C15.Text <> "" And txtSpanCorrenteAD_20mA_C16.Text <> "" And txtZeroPT100AD_1.Text <> "" And txtSpanPT100_AD620mV.Text <> "" And txtZeroCu10AD.Text <> "" And txtSpanCu10AD.Text <> "" Then
                    ' The confirmation is asked only when all 33 boxes of this branch are
                    ' non-empty. The emptiness test uses And, so every Text property is read even
                    ' after one is found empty.
                    Dim Resposta As DialogResult = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                    "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                                    "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                                    "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                                    "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    ' Yes maps to 1 and No maps to 0. A dialog with these buttons returns one of
                    ' the three results, so the variable is always set before use unless the sub
                    ' has already exited.
                    Dim UUTOK As Integer
                    If Resposta = Windows.Forms.DialogResult.Yes Then
                        UUTOK = 1
                    ElseIf Resposta = Windows.Forms.DialogResult.No Then
                        UUTOK = 0
                    ElseIf Resposta = Windows.Forms.DialogResult.Cancel Then
                        ' Cancel leaves before any value is converted or logged, so the operator
                        ' can run the save again later with the same box contents.
                        Exit Sub
                    End If
                    Dim ColorCalibResult As String
                    ' The colour verdict is independent of the operator's answer. A "No" with
                    ' every box green still logs "VERDE", and a "Yes" with one box off DefColorOK
                    ' logs "VERMELHO". It covers the same 33 boxes as the emptiness check.
                    If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And _
                            txtZero88mV.BackColor = DefColorOK And txtZero44mV.BackColor = DefColorOK And _
                            txtSpanAD44mV.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And _
                            txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And _
                            txtZero20mA.BackColor = DefColorOK And txtSpanSAnaCorrenteAD.BackColor = DefColorOK And _
                            txtZero176mV.BackColor = DefColorOK And txtSpanAD176mV.BackColor = DefColorOK And _
                            txtPT100_1Temp_Out.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK And txtZeroPT100AD_1.BackColor = DefColorOK And _
                            txtSpanPT100_AD620mV.BackColor = DefColorOK And txtZeroCu10AD.BackColor = DefColorOK _
                            And txtSpanCu10AD.BackColor = DefColorOK Then
                        ' Only reached when every one of the 33 backgrounds equals DefColorOK.
                        ColorCalibResult = "VERDE"
                    Else
                        ' Any single box with another background, for example one channel left in
                        ' a warning colour, makes the whole run "VERMELHO".
                        ColorCalibResult = "VERMELHO"
                    End If
                    ' String-to-Integer assignment converts implicitly. Decimal text is rounded,
                    ' for example "2047.6" becomes 2048, and non-numeric text throws
                    ' InvalidCastException. This sub does not catch that exception, so the log
                    ' call is then never reached.
                    ADZero10V = txtZero10V.Text
                    ADZero5V = txtZero5V.Text
                    ADZero88mV = txtZero88mV.Text
                    ADZero44mV = txtZero44mV.Text
                    ADSpanAD44mV = txtSpanAD44mV.Text
                    ADSpanAD88mV = txtSpanAD88mV.Text
                    ADSpanAD10V = txtSpanAD10V.Text
                    ADSpanAD5V = txtSpanAD5V.Text
                    ADZero20mA = txtZero20mA.Text
                    ADZero176mV = txtZero176mV.Text
                    ADSpanAD176mV = txtSpanAD176mV.Text
                    ADSpanSAnaCorrenteAD = txtSpanSAnaCorrenteAD.Text
                    ' The temperature text goes to the logger unchanged; its format is whatever
                    ' the box currently shows.
                    TempValue_ADTemp1_Pt100_C = txtPT100_1Temp_Out.Text
                    ADSpanCorrenteAD_20mA_C1 = txtSpanCorrenteAD_20mA_C1.Text
                    ADSpanCorrenteAD_20mA_C2 = txtSpanCorrenteAD_20mA_C2.Text
                    ADSpanCorrenteAD_20mA_C3 = txtSpanCorrenteAD_20mA_C3.Text
                    ADSpanCorrenteAD_20mA_C4 = txtSpanCorrenteAD_20mA_C4.Text
                    ADSpanCorrenteAD_20mA_C5 = txtSpanCorrenteAD_20mA_C5.Text
                    ADSpanCorrenteAD_20mA_C6 = txtSpanCorrenteAD_20mA_C6.Text
                    ADSpanCorrenteAD_20mA_C7 = txtSpanCorrenteAD_20mA_C7.Text
                    ADSpanCorrenteAD_20mA_C8 = txtSpanCorrenteAD_20mA_C8.Text
                    ADSpanCorrenteAD_20mA_C9 = txtSpanCorrenteAD_20mA_C9.Text
                    ADSpanCorrenteAD_20mA_C10 = txtSpanCorrenteAD_20mA_C10.Text
                    ADSpanCorrenteAD_20mA_C11 = txtSpanCorrenteAD_20mA_C11.Text
                    ADSpanCorrenteAD_20mA_C12 = txtSpanCorrenteAD_20mA_C12.Text
                    ADSpanCorrenteAD_20mA_C13 = txtSpanCorrenteAD_20mA_C13.Text
                    ADSpanCorrenteAD_20mA_C14 = txtSpanCorrenteAD_20mA_C14.Text
                    ADSpanCorrenteAD_20mA_C15 = txtSpanCorrenteAD_20mA_C15.Text
                    ADSpanCorrenteAD_20mA_C16 = txtSpanCorrenteAD_20mA_C16.Text
                    ADZeroPT100AD_1 = txtZeroPT100AD_1.Text
                    ADSpanPT100_AD620mV = txtSpanPT100_AD620mV.Text
                    ADZeroCu10AD = txtZeroCu10AD.Text
                    ADSpanCu10AD = txtSpanCu10AD.Text
                    Dim TWVerNewStyle As String = My.Application.Info.Version.Major & "." & _
                                     My.Application.Info.Version.Minor & "." & _
                                      My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
                    ' All arguments are positional and most are Integers, so their order must
                    ' match WUI211_16V2ADLog's parameter list exactly. Swapping two AD values
                    ' would compile and silently log them under the wrong parameters.
                    ' nUDSerial.Value supplies the serial number typed by the operator.
                    frmADLogger.WUI211_16V2ADLog(nUDSerial.Value, UUTOK, ColorCalibResult,
                                             ADZero10V, ADZero5V, ADZero88mV, ADZero44mV,
                                             ADSpanAD44mV, ADSpanAD88mV, ADSpanAD10V, ADSpanAD5V,
                                             ADZero20mA, ADZero176mV, ADSpanAD176mV, ADSpanSAnaCorrenteAD,
                                             TempValue_ADTemp1_Pt100_C, ADSpanCorrenteAD_20mA_C1, ADSpanCorrenteAD_20mA_C2,
                                             ADSpanCorrenteAD_20mA_C3, ADSpanCorrenteAD_20mA_C4, ADSpanCorrenteAD_20mA_C5,
                                             ADSpanCorrenteAD_20mA_C6, ADSpanCorrenteAD_20mA_C7, ADSpanCorrenteAD_20mA_C8,
                                             ADSpanCorrenteAD_20mA_C9, ADSpanCorrenteAD_20mA_C10, ADSpanCorrenteAD_20mA_C11,
                                             ADSpanCorrenteAD_20mA_C12, ADSpanCorrenteAD_20mA_C13, ADSpanCorrenteAD_20mA_C14,
                                             ADSpanCorrenteAD_20mA_C15, ADSpanCorrenteAD_20mA_C16, _
                                             ADZeroPT100AD_1, ADSpanPT100_AD620mV, ADZeroCu10AD, ADSpanCu10AD, _
                                             FWVerString, TWVerNewStyle)
                End If
            ElseIf ID = 6 Then 'WUI211-10
                'V1.2.0 - Modificação para permitir verificar se todas as calibrações foram realizadas antes de salvar o log
                If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero88mV.Text <> "" And txtZero44mV.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanAD88mV.Text <> "" And txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtZero20mA.Text <> "" And txtSpanSAnaCorrenteAD.Text <> "" And txtZero176mV.Text <> "" And txtSpanAD176mV.Text <> "" And txtPT100_1Temp_Out.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanCorrenteAD_20mA_C2.Text <> "" And txtSpanCorrenteAD_20mA_C3.Text <> "" And txtSpanCorrenteAD_20mA_C4.Text <> "" And txtSpanCorrenteAD_20mA_C5.Text <> "" And txtSpanCorrenteAD_20mA_C6.Text <> "" And txtSpanCorrenteAD_20mA_C7.Text <> "" And txtSpanCorrenteAD_20mA_C8.Text <> "" And txtSpanCorrenteAD_20mA_C9.Text <> "" And txtSpanCorrenteAD_20mA_C10.Text <> "" And txtZeroPT100AD_1.Text <> "" And txtSpanPT100_AD620mV.Text <> "" And txtZeroCu10AD.Text <> "" And txtSpanCu10AD.Text <> "" Then
                    ' The ID 6 branch requires 27 boxes: the same common fields plus channels C1
                    ' to C10 only. Boxes C11 to C16 are neither checked nor logged here, so their
                    ' content has no effect on this device's result.
                    Dim Resposta As DialogResult = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                    "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                                    "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                                    "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                                    "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    ' Same mapping as the ID 5 branch: Yes gives 1, No gives 0, and Cancel exits
                    ' without logging.
                    Dim UUTOK As Integer
                    If Resposta = Windows.Forms.DialogResult.Yes Then
                        UUTOK = 1
                    ElseIf Resposta = Windows.Forms.DialogResult.No Then
                        UUTOK = 0
                    ElseIf Resposta = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    Dim ColorCalibResult As String
                    ' The colour verdict covers the same 27 boxes as this branch's emptiness
                    ' check, so a red C11 to C16 box does not turn the result "VERMELHO".
                    If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And _
                            txtZero88mV.BackColor = DefColorOK And txtZero44mV.BackColor = DefColorOK And _
                            txtSpanAD44mV.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And _
                            txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And _
                            txtZero20mA.BackColor = DefColorOK And txtSpanSAnaCorrenteAD.BackColor = DefColorOK And _
                            txtZero176mV.BackColor = DefColorOK And txtSpanAD176mV.BackColor = DefColorOK And _
                            txtPT100_1Temp_Out.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK And _
                            txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK And _
                            txtZeroPT100AD_1.BackColor = DefColorOK And _
                            txtSpanPT100_AD620mV.BackColor = DefColorOK And txtZeroCu10AD.BackColor = DefColorOK _
                            And txtSpanCu10AD.BackColor = DefColorOK Then
                        ColorCalibResult = "VERDE"
                    Else
                        ColorCalibResult = "VERMELHO"
                    End If
                    ' Same implicit conversion rules as above: decimal text is rounded and
                    ' non-numeric text throws before the log call.
                    ADZero10V = txtZero10V.Text
                    ADZero5V = txtZero5V.Text
                    ADZero88mV = txtZero88mV.Text
                    ADZero44mV = txtZero44mV.Text
                    ADSpanAD44mV = txtSpanAD44mV.Text
                    ADSpanAD88mV = txtSpanAD88mV.Text
                    ADSpanAD10V = txtSpanAD10V.Text
                    ADSpanAD5V = txtSpanAD5V.Text
                    ADZero20mA = txtZero20mA.Text
                    ADZero176mV = txtZero176mV.Text
                    ADSpanAD176mV = txtSpanAD176mV.Text
                    ADSpanSAnaCorrenteAD = txtSpanSAnaCorrenteAD.Text
                    TempValue_ADTemp1_Pt100_C = txtPT100_1Temp_Out.Text
                    ADSpanCorrenteAD_20mA_C1 = txtSpanCorrenteAD_20mA_C1.Text
                    ADSpanCorrenteAD_20mA_C2 = txtSpanCorrenteAD_20mA_C2.Text
                    ADSpanCorrenteAD_20mA_C3 = txtSpanCorrenteAD_20mA_C3.Text
                    ADSpanCorrenteAD_20mA_C4 = txtSpanCorrenteAD_20mA_C4.Text
                    ADSpanCorrenteAD_20mA_C5 = txtSpanCorrenteAD_20mA_C5.Text
                    ADSpanCorrenteAD_20mA_C6 = txtSpanCorrenteAD_20mA_C6.Text
                    ADSpanCorrenteAD_20mA_C7 = txtSpanCorrenteAD_20mA_C7.Text
                    ADSpanCorrenteAD_20mA_C8 = txtSpanCorrenteAD_20mA_C8.Text
                    ADSpanCorrenteAD_20mA_C9 = txtSpanCorrenteAD_20mA_C9.Text
                    ' This is the last current channel converted in this branch.
                    ' ADSpanCorrenteAD_20mA_C11 to C16 keep their initial 0 but are not passed on.
                    ADSpanCorrenteAD_20mA_C10 = txtSpanCorrenteAD_20mA_C10.Text
                    ADZeroPT100AD_1 = txtZeroPT100AD_1.Text
                    ADSpanPT100_AD620mV = txtSpanPT100_AD620mV.Text
                    ADZeroCu10AD = txtZeroCu10AD.Text
                    ADSpanCu10AD = txtSpanCu10AD.Text
                    ' Built the same way as in the ID 5 branch, so both devices log the
                    ' application version in the same format.
                    Dim TWVerNewStyle As String = My.Application.Info.Version.Major & "." & _
                                     My.Application.Info.Version.Minor & "." & _
                                      My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
                    ' WUI211_10V2ADLog takes ten channel values instead of sixteen. Its positional
                    ' order must match that routine's parameters, just as in the ID 5 call.
                    frmADLogger.WUI211_10V2ADLog(nUDSerial.Value, UUTOK, ColorCalibResult,
                                             ADZero10V, ADZero5V, ADZero88mV, ADZero44mV,
                                             ADSpanAD44mV, ADSpanAD88mV, ADSpanAD10V, ADSpanAD5V,
                                             ADZero20mA, ADZero176mV, ADSpanAD176mV, ADSpanSAnaCorrenteAD,
                                             TempValue_ADTemp1_Pt100_C, ADSpanCorrenteAD_20mA_C1, ADSpanCorrenteAD_20mA_C2,
                                             ADSpanCorrenteAD_20mA_C3, ADSpanCorrenteAD_20mA_C4, ADSpanCorrenteAD_20mA_C5,
                                             ADSpanCorrenteAD_20mA_C6, ADSpanCorrenteAD_20mA_C7, ADSpanCorrenteAD_20mA_C8,
                                             ADSpanCorrenteAD_20mA_C9, ADSpanCorrenteAD_20mA_C10,
                                             ADZeroPT100AD_1, ADSpanPT100_AD620mV, ADZeroCu10AD, ADSpanCu10AD, _
                                             FWVerString, TWVerNewStyle)
                End If
            End If
        End If
    End Sub
#End Region
End Class
