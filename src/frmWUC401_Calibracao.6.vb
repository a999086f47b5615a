' Builds calibration command frames for a WUC401 device from this form's buttons, and reads an
' analog-output status flag from the local Access database. Each calibration handler first checks
' bit 0 of gintOnLineStatus. It then grows the shared array gAsyncCmmdSend by one entry and fills
' that entry's Buffer, TimeOut and CommandIndex. The handlers never transmit anything themselves;
' they only leave the entry in the shared array. Two handlers also refuse to queue while
' gblnIsCommPolling.IsCommPoll is set, and one handler also sets an extra status bit.
Imports System.Threading


Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Wired to the cmdSpan75mV button. Queues operation code &amp;HA (10) with CommandIndex 309
    ''' and a zero data word. When bit 0 of gintOnLineStatus is clear, the click does nothing and
    ''' shows no message.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan75mV.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String

        ' Only bit 0 decides. A status of 65 gives 65 And 1 = 1, so the frame is queued; 64 alone
        ' gives 0, so nothing happens, whatever other flags are set.
        If (gintOnLineStatus And 1) Then

            ' The new index is one past the current upper bound. Because of Preserve, earlier
            ' entries keep their contents, so repeated clicks stack one entry each instead of
            ' replacing the last.
            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' Every handler here uses this frame layout: ID, '@', password high byte, password low
            ' byte, operation code, 0, then two data bytes. The password is split big-endian with
            ' \ and Mod; for example, 1000 becomes Chr(3) & Chr(232), since 3*256 + 232 = 1000.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&HA) & Chr(&H0) & vbNullChar & vbNullChar
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            ' Every handler here stores the same 1000 timeout; only the frame in Buffer and the
            ' CommandIndex differ between them.
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 309

        End If

    End Sub

    ''' <summary>
    ''' Same frame as the 75 mV span, but with decimal operation code 11 (&amp;HB) and CommandIndex
    ''' 310.
    ''' </summary>
    Private Sub cmdSpan35mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan35mV.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String

        If (gintOnLineStatus And 1) Then
            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(11) & Chr(&H0) & vbNullChar & vbNullChar
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 310

        End If
    End Sub

    Private Sub cmdZeroSaidaAnalogica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdPT100_1Temp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub cmdZeroPT100_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click
        ' calibrar o zero da PT100
        Dim alngIndice As Long
        Dim strEnviaBuffer As String
        Dim intPassword As Integer

        'Permite POLLING se caso estiver funcionando
        If Not gblnIsCommPolling.IsCommPoll Then

            If (gintOnLineStatus And 1) Then

                alngIndice = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(alngIndice)
                ' CommandIndex 312 pairs with operation code &HD in the frame built below.
                gAsyncCmmdSend(alngIndice).CommandIndex = 312

                strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&HD) & Chr(&H0) & vbNullChar & vbNullChar
                gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
                gAsyncCmmdSend(alngIndice).TimeOut = 1000

            End If
        Else
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click

        Dim alngIndice As Long
        Dim strEnviaBuffer As String

        If (gintOnLineStatus And 1) Then

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' Queues operation code &HE with CommandIndex 313; the line continuation only splits
            ' the same eight-character frame.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                                            Chr(&HE) & Chr(&H0) & vbNullChar & vbNullChar
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 313

        End If
    End Sub

    Private Sub cmdSpanPT100_1_Linha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_1_Linha.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String

        If (gintOnLineStatus And 1) Then

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)


            ' Queues operation code &H16 with CommandIndex 314 and two null data bytes.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                                            Chr(&H16) & Chr(&H0) & vbNullChar & vbNullChar
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 314

        End If
    End Sub

    Private Sub cmdCorrPT100mAC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC1.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String


        If (gintOnLineStatus And 1) Then

            Dim TempRealPt As Single
            Dim strTempRealPt As String
            TempRealPt = 0
            strTempRealPt = ""

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' TempRealPt is always 0 here, so 0 \ 256 and 0 Mod 256 give two Chr(0) characters.
            ' That is the same data word other handlers write as vbNullChar or Chr(&H0).
            strTempRealPt = Chr(TempRealPt \ 256) & Chr(TempRealPt Mod 256)

            ' Operation code &H12 with CommandIndex 315.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                      Chr(&H12) & Chr(&H0) & strTempRealPt
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 315

        End If
    End Sub


    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        ' função que realiza o commit da calibração.
        Dim alngIndice As Long
        Dim strEnviaBuffer As String

        ' se tiver online
        If (gintOnLineStatus And 1) Then
            'incrementa o buffer

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' Three zero data bytes, the same length as the other calibration frames.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                    Chr(&H14) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            ' As in the other frames, the character after &H14 is the 0 byte and the last two form
            ' a zero data word, which makes eight characters in total; CommandIndex is 316.
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 316

        End If

    End Sub

    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        ' Delegates entirely to MDC_SubSendCmd11, without the online or polling checks that the
        ' other handlers apply.
        MDC_SubSendCmd11()
    End Sub

    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String
        'Sub que envia o SERIAL NUMBER PARA O UWC400
        If Not gblnIsCommPolling.IsCommPoll Then

            If (gintOnLineStatus And 1) Then

                Dim TempRealPt As Single
                Dim strTempRealPt As String
                TempRealPt = 0
                strTempRealPt = ""

                alngIndice = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(alngIndice)

                ' The numeric up-down value is split big-endian into the data word; for example,
                ' 1234 gives Chr(4) & Chr(210), since 4*256 + 210 = 1234. Both bytes stay within
                ' 0–255 only for values up to 65535.
                strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                          Chr(&H18) & Chr(&H0) & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)
                gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
                gAsyncCmmdSend(alngIndice).TimeOut = 1000
                ' Operation code &H18 pairs with CommandIndex 317.
                gAsyncCmmdSend(alngIndice).CommandIndex = 317

            End If
        Else
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdZeroEscalaCorr20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim alngIndice As Long
        Dim strEnviaBuffer As String
        If (gintOnLineStatus And 1) Then

            Dim TempRealPt As Single
            Dim strTempRealPt As String
            TempRealPt = 0
            strTempRealPt = ""

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            strTempRealPt = Chr(TempRealPt \ 256) & Chr(TempRealPt Mod 256)

            ' Queues operation code &H6 with CommandIndex 318 and a zero data word built from
            ' TempRealPt.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                      Chr(&H6) & Chr(&H0) & strTempRealPt
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 318

        End If
    End Sub
    'Ajuste de ponto zero do canal de tensão.
    Private Sub cmdZeroVccEVca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim alngIndice As Long
        Dim strEnviaBuffer As String
        If (gintOnLineStatus And 1) Then

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' Operation code &H1 with CommandIndex 319; here the data word is written directly as
            ' two Chr(&H0).
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                      Chr(&H1) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 319

        End If
    End Sub

    Private Sub cmdZero5Aca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim alngIndice As Long
        Dim strEnviaBuffer As String
        If (gintOnLineStatus And 1) Then

            Dim TempRealPt As Single
            Dim strTempRealPt As String
            TempRealPt = 0
            strTempRealPt = ""

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            strTempRealPt = Chr(TempRealPt \ 256) & Chr(TempRealPt Mod 256)

            ' Operation code &H1B with CommandIndex 320; the data word comes from TempRealPt,
            ' which stays 0.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                      Chr(&H1B) & Chr(&H0) & strTempRealPt
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 320

        End If
    End Sub

    Private Sub cmdSpan250Vcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan250Vcc.Click
        'Calibração de span 250Vcc
        Dim alngIndice As Long
        Dim strEnviaBuffer As String
        If (gintOnLineStatus And 1) Then

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' Operation code &H1C with CommandIndex 321 and a zero data word.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                      Chr(&H1C) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 321

        End If
    End Sub


    Private Sub cmdSpan250Vca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan250Vca.Click
        'Calibração de span 250Vca
        Dim alngIndice As Long
        Dim strEnviaBuffer As String
        If (gintOnLineStatus And 1) Then

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' Operation code &H1E with CommandIndex 322 and a zero data word.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                      Chr(&H1E) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 322

        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Closes the form without queuing anything.
        Me.Close()
    End Sub

    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdZeroPT100_1_Linha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_1_Linha.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String

        ' se tiver online
        If (gintOnLineStatus And 1) Then
            'incrementa o buffer
            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' Operation code &H15 with CommandIndex 324; same zero data word as the save frame.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                    Chr(&H15) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 324

        End If
    End Sub

    Private Sub cmdCorrPT100_800C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100_800C.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String

        If (gintOnLineStatus And 1) Then

            Dim TempRealPt As Single
            Dim strTempRealPt As String
            TempRealPt = 0
            strTempRealPt = ""

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            strTempRealPt = Chr(TempRealPt \ 256) & Chr(TempRealPt Mod 256)

            ' Operation code &HC with CommandIndex 326; the data word is again the zero value from
            ' TempRealPt.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                      Chr(&HC) & Chr(&H0) & strTempRealPt
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 326

        End If
    End Sub

    ''' <summary>
    ''' Wired to cmdZeroWUC401_250Vca; queues operation code &amp;H1D with CommandIndex 325.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroWUC401_250Vca.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String
        If (gintOnLineStatus And 1) Then

            Dim TempRealPt As Single
            Dim strTempRealPt As String
            TempRealPt = 0
            strTempRealPt = ""

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            strTempRealPt = Chr(TempRealPt \ 256) & Chr(TempRealPt Mod 256)

            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                      Chr(&H1D) & Chr(&H0) & strTempRealPt
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 325

        End If
    End Sub

    Private Sub cmdSpan5Aca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5Aca.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String

        If (gintOnLineStatus And 1) Then

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' Operation code &H20 with CommandIndex 327.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                      Chr(&H20) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 327

        End If
    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanS1AnaTensao.Click
        Dim alngIndice As Long
        Dim strEnviaBuffer As String

        If (gintOnLineStatus And 1) Then

            alngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(alngIndice)

            ' Operation code &H21 with CommandIndex 328.
            strEnviaBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & _
                                                      Chr(&H21) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(alngIndice).Buffer = strEnviaBuffer
            gAsyncCmmdSend(alngIndice).TimeOut = 1000
            gAsyncCmmdSend(alngIndice).CommandIndex = 328


            ' After queuing, bit 6 (value 64) is set with Or and bit 0 is left untouched, so later
            ' online checks still pass; for example, 1 becomes 65. fstrNumSaida then records which
            ' output this span request was for.
            gintOnLineStatus = gintOnLineStatus Or 64
            fstrNumSaida = "S1_Tensão"

        End If
    End Sub

    ''' <summary>
    ''' Reads the STSAN value from the database and decides as follows. For output 1, a pbytV_C of 1
    ''' returns True when the value is 0, and any other pbytV_C returns True when the value is 1.
    ''' For any other output, the database value is ignored and only pbytV_C = 2 returns True.
    ''' </summary>
    Public Function FunBln_CheckStatusSAna(ByVal pbytNSaida As Byte, ByVal pbytV_C As Byte) As Boolean
        'Rotina que lê do banco de dados a informação a respeito de liga/desliga DAC
        'Para a Leitura é passado o número da saída de 1 a 4
        'Retorna em True caso DAC está Desligado para caso de Tensão e caso tensão verifica retorno de ligado

        Dim strID As Integer
        Dim strNomeEqui As String
        Dim strSQL As String
        Dim sngStatusSAna As Single

        ' The equipment name obtained here becomes the prefix of the table name in the query.
        Call Sub_GetIDandNomeEqui(strID, strNomeEqui)

        ' For a name X, the query is SELECT * FROM [X_Modbus] WHERE Mnemonico = 'STSAN'; the
        ' brackets allow names that contain spaces.
        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus]" & " WHERE Mnemonico = 'STSAN' " & ";"


        ' Trab.mdb is appended directly to gstrAppPathDB, so that path must already end with a
        ' separator. The result is held as a Single and compared below against exactly 0 and 1.
        sngStatusSAna = MDBFunObj_GetValueFromMBTable(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")


        If pbytNSaida = 1 Then
            'Handle de Tensão
            If pbytV_C = 1 Then
                ' Example: output 1 with voltage (pbytV_C 1) and a stored 0 gives True; a stored 1
                ' or any other value gives False.
                If sngStatusSAna = 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                'Handle de corrente
                If sngStatusSAna = 1 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Else
            ' Outputs other than 1 never look at sngStatusSAna; for example, output 3 with pbytV_C
            ' 2 gives True, and with 1 gives False.
            If pbytV_C = 2 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function


End Class
