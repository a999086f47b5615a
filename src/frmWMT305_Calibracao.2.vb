' Calibration screen logic: each incoming reading is routed by index into SubAtualizaValorCalib.
' That routine converts raw 16-bit AD counts to signed values, checks them against fixed windows
' and shows them in text boxes coloured OK or error. passDataADLogger later reads those same boxes
' and their colours, asks the operator to confirm the outcome, and passes the values with the
' serial, firmware and application versions to the AD logger form. The text boxes are the shared
' state, so the zero and span boxes must be filled before logging can happen.
Option Compare Text
Option Explicit On

Imports System
Imports System.Security.Cryptography
Imports MathNet.Numerics.Statistics


Partial Public Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On close, restores the calibration menu entry through the main form and clears only the bit
    ''' worth 8 in the shared online status flags, e.g. 13 (8+4+1) becomes 5.
    ''' </summary>
    Private Sub frmWMT305_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, , True)
        gintOnLineStatus = gintOnLineStatus And (Not 8)
    End Sub

    Private Sub passDataADLogger()
        Dim i_PT100_D_Degree_F As Integer
        Dim i_PT100_D_Degree_C As Integer
        Dim i_PT100_D_KPa_F As Integer
        Dim i_PT100_D_KPa As Integer
        Dim i_PT100_CC_Degree_F As Integer
        Dim i_PT100_CC_Degree_C As Integer
        Dim i_PT100_CC_KPa_F As Integer
        Dim i_PT100_CC_KPa As Integer
        Dim i_PT100_A_Degree_F As Integer
        Dim i_PT100_A_Degree_C As Integer
        Dim i_PT100_Zero_C1 As Integer
        Dim i_PT100_Span_700 As Integer
        Dim answer As DialogResult
        Dim l_Status As Integer

        ' Logging happens only when both the zero and span boxes hold text; otherwise nothing is
        ' asked or recorded.
        If Me.txtZeroPT100AD_C1.Text <> "" And Me.txtSpanPT100_AD700mV.Text <> "" Then
            answer = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                     "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                                     "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                                     "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                                     "não registrar valores ainda.", _
                                     "Atenção", _
                                     MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Yes records status 1 and No records 0; Cancel, which is also what closing the dialog
            ' returns, leaves without logging.
            If answer = Windows.Forms.DialogResult.Yes Then
                l_Status = 1
            ElseIf answer = Windows.Forms.DialogResult.No Then
                l_Status = 0
            ElseIf answer = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim l_Status_Str As String
            ' The colour label does not depend on the operator's answer: it is VERDE only when
            ' both boxes passed their range checks, so an operator may answer Yes while the label
            ' is VERMELHO.
            If Me.txtZeroPT100AD_C1.BackColor = DefColorOK And Me.txtSpanPT100_AD700mV.BackColor = DefColorOK Then
                l_Status_Str = "VERDE"
            Else
                l_Status_Str = "VERMELHO"
            End If

            ' Text is converted implicitly to Integer, so non-numeric text in either box raises a
            ' conversion exception here.
            i_PT100_Zero_C1 = Me.txtZeroPT100AD_C1.Text
            i_PT100_Span_700 = Me.txtSpanPT100_AD700mV.Text

            Dim lintFirmVerMajor As Integer = 0
            Dim lintFirmVerMinor As Integer = 0
            Dim lintFirmVerRev As Integer = 0
            Dim lstrFirmVer As String = ""
            ' A version string is built only when the call returns False; any other result logs an
            ' empty firmware version.
            If FunGetFirmwareVersion(lintFirmVerMajor, lintFirmVerMinor, lintFirmVerRev) = False Then
                lstrFirmVer = lintFirmVerMajor & "." & lintFirmVerMinor & "." & lintFirmVerRev
            Else
                lstrFirmVer = ""
            End If
            ' Application version is written as major.minor.build.revision, e.g. 1.2.0.15.
            Dim lstrAppVer As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
            frmADLogger.WMT305_ADLog(Me.nUDSerial.Value, l_Status, l_Status_Str, _
                                     i_PT100_D_Degree_F, _
                                     i_PT100_D_Degree_C, _
                                     i_PT100_D_KPa_F, _
                                     i_PT100_D_KPa, _
                                     i_PT100_CC_Degree_F, _
                                     i_PT100_CC_Degree_C, _
                                     i_PT100_CC_KPa_F, _
                                     i_PT100_CC_KPa, _
                                     i_PT100_A_Degree_F, _
                                     i_PT100_A_Degree_C, _
                                     i_PT100_Zero_C1, _
                                     i_PT100_Span_700, _
                                     lstrFirmVer, _
                                     lstrAppVer)
        End If
    End Sub

    ''' <summary>
    ''' Called once per received reading; pintIndex selects the calibration point, and indexes with
    ''' no code below, or not listed at all, have no effect.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, _
                                     ByVal pintValor As Single, _
                                     ByVal pintValorAD As Single)

        Dim lintValorDeProjeto As Single
        Dim lintIDEquipamento As Integer
        Dim lstrNomeEquipamento As String

        lintValorDeProjeto = 0
        lintIDEquipamento = 0
        lstrNomeEquipamento = ""
        ' The equipment ID chooses the design-value formula used for index 2.
        Call Sub_GetIDandNomeEqui(lintIDEquipamento, lstrNomeEquipamento)

        Dim lintFirmVerMajor As Integer = 0
        Dim lintFirmVerMinor As Integer = 0
        Dim lintFirmVerRev As Integer = 0
        Dim lblnStat As Boolean = FunGetFirmwareVersion(lintFirmVerMajor, lintFirmVerMinor, lintFirmVerRev)

        Dim lintRes1 As Integer = 0
        Dim lintRes2 As Integer = 0

        Select Case pintIndex
            Case 1
            Case 2
                'zero da caixa D já foi enviado
                If lintIDEquipamento = 1 Then
                    ' pintValor is scaled down by 100, e.g. 2600 gives 176 - 26 = 150 for
                    ' equipment 1 and 150 - 26 = 124 for equipment 5 or 6; any other ID keeps 0.
                    lintValorDeProjeto = 176 - (pintValor / 100)
                ElseIf lintIDEquipamento = 5 Or lintIDEquipamento = 6 Then
                    lintValorDeProjeto = 150 - (pintValor / 100)
                End If
            Case 3
            Case 4
            Case 5
            Case 6
                ' e.g. pintValor 5000 gives 350 - 50 = 300, whatever the equipment.
                lintValorDeProjeto = 350 - (pintValor / 100)
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13
            Case 14

            Case 30
                ' Raw counts arrive as an unsigned 16-bit value; 32768 and above are two's
                ' complement negatives, e.g. 65535 becomes -1 and 40000 becomes -25536.
                If pintValorAD >= 32768 Then
                    'numero negativo, com sinal, precisa ser convertido...
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If

                ' The zero reading must lie in 6171 to 6351 inclusive to show as OK;
                ' passDataADLogger later checks this colour.
                If pintValorAD < 6171 Or pintValorAD > 6351 Then
                    Me.txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C1.Text = pintValorAD

            Case 31
                ' The span reading gets no sign conversion, so a raw value of 32768 or more simply
                ' fails the 20792 to 21364 window.
                If pintValorAD < 20792 Or pintValorAD > 21364 Then
                    Me.txtSpanPT100_AD700mV.BackColor = DefColorError
                Else
                    Me.txtSpanPT100_AD700mV.BackColor = DefColorOK
                End If
                Me.txtSpanPT100_AD700mV.Text = pintValorAD

            Case 32
                If pintValorAD >= 32768 Then
                    'numero negativo, com sinal, precisa ser convertido...
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                ' The line zero tolerance here is ±100 counts inclusive, e.g. -100 passes and -101
                ' fails.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    Me.txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C1_Linha.Text = pintValorAD

            Case 33
            Case 34

            ' Index 50 uses the same conversion, window and target box as index 30, so whichever
            ' of the two arrives last sets the zero box.
            Case 50
                If pintValorAD >= 32768 Then
                    'numero negativo, com sinal, precisa ser convertido...
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If pintValorAD < 6171 Or pintValorAD > 6351 Then
                    Me.txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C1.Text = pintValorAD

            Case 66
                If pintValorAD >= 32768 Then
                    'numero negativo, com sinal, precisa ser convertido...
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                ' This writes the same box as index 32 but with a tighter ±10 tolerance, so the
                ' colour depends on which index last wrote it.
                If pintValorAD < -10 Or pintValorAD > 10 Then
                    Me.txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C1_Linha.Text = pintValorAD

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
        End Select


        End Sub

End Class
