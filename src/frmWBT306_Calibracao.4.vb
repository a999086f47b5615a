' Windows Forms event handlers that turn clicks on this calibration screen into device frames and
' append each one to the shared gAsyncCmmdSend queue as a Buffer, TimeOut and CommandIndex entry;
' no handler here transmits or waits for a reply. Calibration steps use an "@" frame: the device
' ID, "@", the two-byte calibration password, a one-byte step code and four data bytes. Parameter
' writes use function 6 (one register) or function 16 (several registers), at register offsets
' looked up by mnemonic through MDBFunInt_GetOffsetWBT306, and the value is saved in the
' equipment's _Config table in Trab.mdb before the frame is queued. Parameter reads only display
' the row stored in the _Modbus table. Every sending path first checks gintOnLineStatus, and when
' that check fails it does nothing and shows no message.
Partial Public Class frmWBT306_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues the DA0_CONSTANTE20MA calibration step with the float 0 as its data. The older
    ''' handlers below all share this layout: a guard on sender and e, a test of bit 0 of
    ''' gintOnLineStatus, then one appended queue entry.
    ''' </summary>
    Private Sub cmdSpanCorr20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorr20mA.Click
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String
        Dim bytDadoAux() As Byte

        ' A direct call that passes Nothing for either argument queues nothing.
        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            ' The test passes whenever bit 0 of gintOnLineStatus is set, whatever the other bits
            ' hold. The helper routines further down test gcstOnlineState instead.
            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                ' FunBln_Convert_FloatTo4Bytes fills bytDadoAux through its argument, and the
                ' indexing below reads elements 0 to 3, so the array must hold at least four bytes
                ' after the call.
                FunBln_Convert_FloatTo4Bytes(0, bytDadoAux)
                Dim intDadoAux1 As Integer
                Dim intDadoAux2 As Integer

                ' Two bytes are joined into a 16-bit number and then split again. For example,
                ' b3=1 and b2=2 give 258, and 258\256=1 and 258 Mod 256=2, so the data bytes go
                ' out as b3, b2, b1, b0, the same order FunStr_ValorCalibWBT306 produces.
                intDadoAux1 = bytDadoAux(3) * 256 + bytDadoAux(2)
                intDadoAux2 = bytDadoAux(1) * 256 + bytDadoAux(0)
                strOutrosDados = Chr(intDadoAux1 \ 256) & Chr(intDadoAux1 Mod 256) & Chr(intDadoAux2 \ 256) & Chr(intDadoAux2 Mod 256)

                ' UBound+1 followed by ReDim Preserve keeps every entry already queued and adds
                ' one empty slot at the end (UBound 4 gives new slot 5). UBound fails if
                ' gAsyncCmmdSend was never allocated.
                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                ' The frame is nine characters long. A password of 1000, for instance, goes out as
                ' the bytes 3 and 232, because 3*256+232=1000.
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(enumWBT300_ComandoExec.DA0_CONSTANTE20MA) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                ' The frame carries the enumWBT300_ComandoExec code, while the queue entry records
                ' the enumWBT300_Comando member of the same name.
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.DA0_CONSTANTE20MA
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same frame as cmdSpanCorr20mA_Click, carrying the AD0_AZERO step and the float 0.
    ''' </summary>
    Private Sub cmdZeroAD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroAD1.Click
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String
        Dim bytDadoAux() As Byte

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                FunBln_Convert_FloatTo4Bytes(0, bytDadoAux)
                Dim intDadoAux1 As Integer
                Dim intDadoAux2 As Integer

                intDadoAux1 = bytDadoAux(3) * 256 + bytDadoAux(2)
                intDadoAux2 = bytDadoAux(1) * 256 + bytDadoAux(0)
                strOutrosDados = Chr(intDadoAux1 \ 256) & Chr(intDadoAux1 Mod 256) & Chr(intDadoAux2 \ 256) & Chr(intDadoAux2 Mod 256)

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(enumWBT300_ComandoExec.AD0_AZERO) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.AD0_AZERO
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same frame again, carrying the AD0_SPAN step.
    ''' </summary>
    Private Sub cmdSpanAD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanAD1.Click
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String
        Dim bytDadoAux() As Byte

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                ' This is the only handler of this layout that sends a non-zero reference, 10000,
                ' in place of 0.
                FunBln_Convert_FloatTo4Bytes(10000, bytDadoAux)
                Dim intDadoAux1 As Integer
                Dim intDadoAux2 As Integer

                intDadoAux1 = bytDadoAux(3) * 256 + bytDadoAux(2)
                intDadoAux2 = bytDadoAux(1) * 256 + bytDadoAux(0)
                strOutrosDados = Chr(intDadoAux1 \ 256) & Chr(intDadoAux1 Mod 256) & Chr(intDadoAux2 \ 256) & Chr(intDadoAux2 Mod 256)

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(enumWBT300_ComandoExec.AD0_SPAN) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.AD0_SPAN
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queues one "@" calibration step as cmdZeroAD1_Click does: the calibration password, the step's
    ''' code (enumWBT300_ComandoExec) and its four data bytes; the executor shows the device's answer.
    ''' </summary>
    Private Sub SubEnviarCalibWBT306(ByVal pintPasso As Integer, ByVal pstrOutrosDados As String, ByVal pintComando As Integer)
        Dim intQtdeDadosEnviadosAux As Long

        ' Unlike the handlers above, there is no sender/e guard, so any caller can use it. The
        ' gate tests the bits of gcstOnlineState rather than the literal &H1.
        If gintOnLineStatus And gcstOnlineState Then
            intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
            ' pintPasso ends up as a single character, and every caller in this form passes
            ' exactly four characters in pstrOutrosDados, so the frame stays nine characters long.
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(pintPasso) & pstrOutrosDados
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
            ' CommandIndex is the gcstAsyncOLSend… constant the caller supplies, not an
            ' enumWBT300_Comando member.
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = pintComando
        End If
    End Sub

    ''' <summary>
    ''' The four data bytes of a value, packed as cmdSpanAD1_Click packs its 10000: the float's bytes
    ''' 3, 2, 1, 0.
    ''' </summary>
    Private Function FunStr_ValorCalibWBT306(ByVal psngValor As Single) As String
        Dim bytDadoAux() As Byte = Nothing

        ' bytDadoAux starts as Nothing and is filled by the conversion, which must leave at least
        ' four elements.
        FunBln_Convert_FloatTo4Bytes(psngValor, bytDadoAux)
        ' Emits the bytes directly, with no 16-bit round trip; the result matches the inline
        ' packing in the older handlers.
        Return Chr(bytDadoAux(3)) & Chr(bytDadoAux(2)) & Chr(bytDadoAux(1)) & Chr(bytDadoAux(0))
    End Function

    Private Sub cmdZeroEscalaXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroEscalaXS.Click
        ' The Decimal from the numeric box is narrowed to Single on the call. Each scale zero or
        ' span step sends the reference value typed in its own box.
        SubEnviarCalibWBT306(enumWBT300_ComandoExec.XS_AZERO, FunStr_ValorCalibWBT306(nUDZeroEscalaXS.Value), gcstAsyncOLSendCalibWBT306ZeroEscalaXS)
    End Sub

    Private Sub cmdSpanEscalaXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanEscalaXS.Click
        SubEnviarCalibWBT306(enumWBT300_ComandoExec.XS_SPAN, FunStr_ValorCalibWBT306(nUDSpanEscalaXS.Value), gcstAsyncOLSendCalibWBT306SpanEscalaXS)
    End Sub

    Private Sub cmdZeroEscalaRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroEscalaRS.Click
        SubEnviarCalibWBT306(enumWBT300_ComandoExec.RS_AZERO, FunStr_ValorCalibWBT306(nUDZeroEscalaRS.Value), gcstAsyncOLSendCalibWBT306ZeroEscalaRS)
    End Sub

    Private Sub cmdSpanEscalaRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanEscalaRS.Click
        SubEnviarCalibWBT306(enumWBT300_ComandoExec.RS_SPAN, FunStr_ValorCalibWBT306(nUDSpanEscalaRS.Value), gcstAsyncOLSendCalibWBT306SpanEscalaRS)
    End Sub

    Private Sub cmdZeroCorr20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroCorr20mA.Click
        ' Paired with cmdSpanCorr20mA_Click: this handler sends the DA0_CONSTANTE4MA step with the
        ' float 0 and a gcstAsyncOLSend index.
        SubEnviarCalibWBT306(enumWBT300_ComandoExec.DA0_CONSTANTE4MA, FunStr_ValorCalibWBT306(0), gcstAsyncOLSendCalibWBT306ZeroCurr20mA)
    End Sub

    Private Sub cmdVC1DA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVC1DA.Click
        ' The DA1_CANAL1 step also carries the float 0 as its data.
        SubEnviarCalibWBT306(enumWBT300_ComandoExec.DA1_CANAL1, FunStr_ValorCalibWBT306(0), gcstAsyncOLSendCalibWBT306VC1DA)
    End Sub

    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        ' The step takes no value, but the frame always has four data bytes, so four zero
        ' characters fill them.
        SubEnviarCalibWBT306(enumWBT300_ComandoExec.SALVAR, Chr(0) & Chr(0) & Chr(0) & Chr(0), gcstAsyncOLSendCalibWBT306Salvar)
    End Sub

    ''' <summary>
    ''' Asks first, as Reset here and the other calibration screens' Default Calibração do.
    ''' </summary>
    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
        ' Any answer other than Yes leaves the queue untouched.
        If MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            SubEnviarCalibWBT306(enumWBT300_ComandoExec.DEFAULT_CALIB, Chr(0) & Chr(0) & Chr(0) & Chr(0), gcstAsyncOLSendCalibWBT306Default)
        End If
    End Sub


    ''' <summary>
    ''' This handler has no Handles clause. It queues the DA1_CONSTANTE4MA step with the float 0, in
    ''' the same layout as cmdSpanCorr20mA_Click.
    ''' </summary>
    Private Sub cmdVC2DA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String
        Dim bytDadoAux() As Byte

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                FunBln_Convert_FloatTo4Bytes(0, bytDadoAux)
                Dim intDadoAux1 As Integer
                Dim intDadoAux2 As Integer

                intDadoAux1 = bytDadoAux(3) * 256 + bytDadoAux(2)
                intDadoAux2 = bytDadoAux(1) * 256 + bytDadoAux(0)
                strOutrosDados = Chr(intDadoAux1 \ 256) & Chr(intDadoAux1 Mod 256) & Chr(intDadoAux2 \ 256) & Chr(intDadoAux2 Mod 256)

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(enumWBT300_ComandoExec.DA1_CONSTANTE4MA) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.DA1_CONSTANTE4MA
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on cmdVC4DA clicks, as its Handles clause says, and queues the DA1_CONSTANTE20MA step
    ''' with the float 0.
    ''' </summary>
    Private Sub cmdVC3DA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVC4DA.Click
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String
        Dim bytDadoAux() As Byte

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                FunBln_Convert_FloatTo4Bytes(0, bytDadoAux)
                Dim intDadoAux1 As Integer
                Dim intDadoAux2 As Integer

                intDadoAux1 = bytDadoAux(3) * 256 + bytDadoAux(2)
                intDadoAux2 = bytDadoAux(1) * 256 + bytDadoAux(0)
                strOutrosDados = Chr(intDadoAux1 \ 256) & Chr(intDadoAux1 Mod 256) & Chr(intDadoAux2 \ 256) & Chr(intDadoAux2 Mod 256)

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(enumWBT300_ComandoExec.DA1_CONSTANTE20MA) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.DA1_CONSTANTE20MA
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queues the AD1_AZERO step. It has no Handles clause, and its data is built differently from
    ''' the float-based handlers.
    ''' </summary>
    Private Sub cmdZeroPT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                ' The four zero characters are written out directly instead of going through
                ' FunBln_Convert_FloatTo4Bytes, so no byte array is needed.
                strOutrosDados = Chr(0) & Chr(0) & Chr(0) & Chr(0)

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(enumWBT300_ComandoExec.AD1_AZERO) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.AD1_AZERO
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same layout as cmdZeroPT100_Click, carrying the AD1_SPAN step.
    ''' </summary>
    Private Sub cmdSpanPT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                strOutrosDados = Chr(0) & Chr(0) & Chr(0) & Chr(0)

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(enumWBT300_ComandoExec.AD1_SPAN) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.AD1_SPAN
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queues the DA2_CONSTANTE4MA step with four literal zero data bytes; cmdSaidaCurr2_Click
    ''' below does the same for DA2_CONSTANTE20MA.
    ''' </summary>
    Private Sub cmdSaidaCurr1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaidaCurr1.Click
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                strOutrosDados = Chr(0) & Chr(0) & Chr(0) & Chr(0)

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(enumWBT300_ComandoExec.DA2_CONSTANTE4MA) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.DA2_CONSTANTE4MA
            End If
        End If
    End Sub

    Private Sub cmdSaidaCurr2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaidaCurr2.Click
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                strOutrosDados = Chr(0) & Chr(0) & Chr(0) & Chr(0)

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(enumWBT300_ComandoExec.DA2_CONSTANTE20MA) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.DA2_CONSTANTE20MA
            End If
        End If

    End Sub

    ''' <summary>
    ''' Queues a function 6 write of one register at the DA2 offset rather than an "@" calibration
    ''' frame. It has no Handles clause.
    ''' </summary>
    Private Sub cmdDA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                '0 a 65535 -> 0 a 20mA
                'negativo em complemento a 2
                Dim intDA0Aux As Integer
                Dim Offset As Integer

                intDA0Aux = 0
                ' This is 16-bit two's complement: -5 becomes 65536-5=65531, which is 255*256+251,
                ' so the bytes sent are 255 and 251.
                If intDA0Aux < 0 Then
                    intDA0Aux = 65536 - intDA0Aux * -1
                End If

                Offset = MDBFunInt_GetOffsetWBT306("DA2")
                ' The frame is six characters: ID, function 6, offset high and low, value high and
                ' low. An offset of 300, for example, gives the bytes 1 and 44.
                strCmd = Chr(gbytID) & Chr(6) & Chr(Offset \ 256) & Chr((Offset Mod 256)) + Chr(intDA0Aux \ 256) & Chr(intDA0Aux Mod 256)
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                With gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                    .Buffer = strCmd
                    .TimeOut = 1000
                    .CommandIndex = 557
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the same frame as cmdSpanCorr20mA_Click with the float 0, but the step code is the
    ''' literal 10 and the entry records DA1_CONSTANTE4MA.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String
        Dim bytDadoAux() As Byte

        If sender IsNot Nothing AndAlso e IsNot Nothing Then
            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            If gintOnLineStatus And &H1 Then

                strOutrosDados = ""
                FunBln_Convert_FloatTo4Bytes(0, bytDadoAux)
                Dim intDadoAux1 As Integer
                Dim intDadoAux2 As Integer

                intDadoAux1 = bytDadoAux(3) * 256 + bytDadoAux(2)
                intDadoAux2 = bytDadoAux(1) * 256 + bytDadoAux(0)
                strOutrosDados = Chr(intDadoAux1 \ 256) & Chr(intDadoAux1 Mod 256) & Chr(intDadoAux2 \ 256) & Chr(intDadoAux2 Mod 256)

                intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
                strCmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWBT306 \ 256) + Chr(gintSenhaCalibWBT306 Mod 256) + Chr(10) & strOutrosDados
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
                gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = enumWBT300_Comando.DA1_CONSTANTE4MA
            End If
        End If

    End Sub

    Private Sub tabGeral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabGeral.Click

    End Sub

    ''' <summary>
    ''' Rewrites the CTRL register: it keeps bit 1 of the stored CTRL value, sets bit 0 from the
    ''' option button, saves the result to _Config and then queues a function 6 write.
    ''' </summary>
    Private Sub cmdHabilitaXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHabilitaXS.Click
        Dim intQtdeDadosEnviadosAux As Long
        Dim strCmd As String
        Dim strOutrosDados As String
        Dim bytDadoAux() As Byte

        If gintOnLineStatus And &H1 Then

            Dim intIDEqui As Integer
            Dim strNomeEqui As String = ""

            ' Supplies the equipment name that selects the [<name>_Config] table. The ID it also
            ' returns is not used here.
            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            Dim intValEmpresaPath As Integer
            intValEmpresaPath = 0

            Dim intValHabilitaXS As Integer
            intValHabilitaXS = 0

            Dim strParamAux As String
            Dim IndValParam As Single

            strParamAux = "SELECT * " + "FROM [" + strNomeEqui + "_Config]" + " WHERE Mnemonico = 'CTRL' ;"

            IndValParam = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strParamAux, "Mnemonico")
            ' A return of -1 means no CTRL value was found; bit 1 then stays 0.
            If IndValParam <> (-&H1) Then
                ' Only bit 1 is carried over from the stored value. Any other set bits are dropped
                ' when CTRL is rebuilt below.
                If CInt(IndValParam And &H2) = 0 Then

                    intValEmpresaPath = 0

                Else

                    intValEmpresaPath = 1

                End If
            End If

            ' Bit 0 is inverted relative to the option: checked gives 0 and unchecked gives 1.
            If optCtlrXSHabilita.Checked Then

                intValHabilitaXS = 0      '0 = habilita XS

            Else

                intValHabilitaXS = 1      'Invertendo 1 = desabilita XS

            End If

            ' Example: a stored CTRL of 3 with the option unchecked gives 1 Or 2 = 3, and with it
            ' checked gives 0 Or 2 = 2; an unreadable CTRL gives 0 or 1.
            intValEmpresaPath = intValEmpresaPath * &H2
            IndValParam = (intValHabilitaXS Or intValEmpresaPath)

            ' The database is updated before the frame is built, so _Config already holds the new
            ' value when the entry is queued.
            MDBFunInt_UpdateConfigWBT306("CTRL", IndValParam)


            intQtdeDadosEnviadosAux = 0
            strCmd = ""

            strOutrosDados = ""
            intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
            If IndValParam < 0 Then
                IndValParam = (&H10000) - ((IndValParam) * (&HFFFFFFFF))
            End If


            Dim intOffset As Integer
            intOffset = MDBFunInt_GetOffsetWBT306("CTRL")

            ' Same six-character function 6 layout as cmdDA2_Click. The value (0 to 3) needs only
            ' the low byte, so the high byte is 0.
            strCmd = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) + Chr(((IndValParam) \ 256)) + Chr(IndValParam Mod 256)

            gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = 558

        End If

    End Sub

    ''' <summary>
    ''' Sends DA1, DA2, a third register and DA4 in a single function 16 write. Before queueing,
    ''' each of the three user values is converted to 16-bit form and saved to _Config under its
    ''' mnemonic.
    ''' </summary>
    Private Sub cmdSendCmdDAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdDAs.Click

        If gintOnLineStatus And &H1 Then

            Dim strCmd As String
            strCmd = ""


            Dim IndValParam1 As Single
            Dim IndValParam2 As Single
            Dim IndValParam3 As Single
            Dim IndValParam4 As Single

            IndValParam1 = CSng(nDUDA1.Value)
            ' Example: -100 becomes 65536-100=65436. The converted value, not the one typed, is
            ' what gets saved and sent.
            If IndValParam1 < 0 Then
                IndValParam1 = 65536 - IndValParam1 * -1
            End If
            MDBFunInt_UpdateConfigWBT306("DA1", IndValParam1)

            IndValParam2 = CSng(nDUDA2.Value)
            If IndValParam2 < 0 Then
                IndValParam2 = 65536 - IndValParam2 * -1
            End If
            MDBFunInt_UpdateConfigWBT306("DA2", IndValParam2)

            ' The third register is always sent as 0 and is never saved to _Config.
            IndValParam3 = 0

            IndValParam4 = CSng(nDUDA4.Value)
            If IndValParam4 < 0 Then
                IndValParam4 = 65536 - IndValParam4 * -1
            End If
            MDBFunInt_UpdateConfigWBT306("DA4", IndValParam4)

            Dim intQtdeDadosEnviadosAux As Long
            intQtdeDadosEnviadosAux = 0
            strCmd = ""


            intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)

            ' Each register goes high byte then low byte; \ turns the Single into an integer
            ' first. Example: 65436 gives 65436\256=255 and 65436 Mod 256=156.
            strCmd = Chr(IndValParam1 \ 256) & Chr(IndValParam1 Mod 256) & Chr(IndValParam2 \ 256) & Chr(IndValParam2 Mod 256) & Chr(IndValParam3 \ 256) & Chr(IndValParam3 Mod 256) & Chr(IndValParam4 \ 256) & Chr(IndValParam4 Mod 256)

            Dim intOffset As Integer
            intOffset = MDBFunInt_GetOffsetWBT306("DA1")
            ' Header: ID, function 16, start offset high and low, register count 0 and 4, byte
            ' count 8. The eight data bytes follow, making 15 characters. The four values land at
            ' offsets DA1 through DA1+3, so they reach DA2 and DA4 only if those registers sit at
            ' DA1+1 and DA1+3.
            strCmd = Chr(gbytID) + Chr(16) + Chr(intOffset \ 256) + Chr(intOffset Mod 256) + Chr(0) + Chr(4) + Chr(8) + strCmd

            gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = strCmd
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = 559


        End If

    End Sub

    ' *****************************************************
    ' *** Parâmetros (escrita Modbus e última leitura), serial, reset
    ' *****************************************************

    ''' <summary>
    ''' Queues a Modbus function 6 write of one parameter at its mnemonic's offset, after saving it in
    ''' _Config. Negative values go as 16-bit two's complement, as cmdSendCmdDAs does.
    ''' </summary>
    Private Sub SubEnviarParametroWBT306(ByVal pstrMnemonico As String, ByVal psngValor As Single, ByVal pintComando As Integer)
        Dim intQtdeDadosEnviadosAux As Long
        Dim intOffset As Integer

        ' When offline, nothing is converted, saved or queued.
        If gintOnLineStatus And gcstOnlineState Then
            ' psngValor is passed ByVal, so the caller's value is unchanged. Example: -300 becomes
            ' 65236, and that value is both stored and sent.
            If psngValor < 0 Then
                psngValor = 65536 - psngValor * -1
            End If
            ' The save comes before the offset lookup and queueing, so _Config holds the converted
            ' form shown above.
            MDBFunInt_UpdateConfigWBT306(pstrMnemonico, psngValor)

            intOffset = MDBFunInt_GetOffsetWBT306(pstrMnemonico)
            intQtdeDadosEnviadosAux = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intQtdeDadosEnviadosAux)
            ' Six characters: ID, function 6, offset high and low, value high and low. Example:
            ' 65236 is sent as 254 and 212.
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).Buffer = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(psngValor \ 256) & Chr(psngValor Mod 256)
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).TimeOut = 1000
            gAsyncCmmdSend(intQtdeDadosEnviadosAux).CommandIndex = pintComando
        End If
    End Sub

    ''' <summary>
    ''' Shows the last value read of a parameter (the _Modbus row of its mnemonic), as cmdLerDA2 does.
    ''' </summary>
    Private Sub SubLerParametroWBT306(ByVal pstrMnemonico As String, ByVal ptxtValor As TextBox)
        Dim sngValue As Single
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""

        ' When offline, the text box is left untouched and no message appears.
        If gintOnLineStatus And gcstOnlineState Then
            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
            ' Sends write _Config while this reads _Modbus, so a value just sent shows up here
            ' only once its _Modbus row holds it.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = '" & pstrMnemonico & "' ;", "Mnemonico")
            ' -1 is the "no value" return. The warning text is taken from the string table at 233
            ' offset by gintLanguage.
            If sngValue <> -1 Then
                ptxtValor.Text = CStr(sngValue)
            Else
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' The serial goes as the other families' cmdEnviarSerial send it, high byte then low, in the four
    ''' data bytes of this screen's frames.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        ' Example: serial 1234 is 4*256+210, so the data bytes are 4, 210, 0, 0. Only serials from
        ' 0 to 65535 fit in the two bytes.
        SubEnviarCalibWBT306(enumWBT300_ComandoExec.TROCA_SERIAL, Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256) & Chr(0) & Chr(0), gcstAsyncOLSendWBT306TrocaSerial)
    End Sub

    Private Sub cmdEnviarMetaXs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarMetaXs.Click
        ' The mnemonic selects both the _Config row and the register offset. The numeric box's
        ' Decimal is narrowed to Single on the call.
        SubEnviarParametroWBT306("MXS", nDUMetaXs.Value, gcstAsyncOLSendCmdWBT306Meta)
    End Sub

    Private Sub cmdEnviarCanal1DA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarCanal1DA1.Click
        SubEnviarParametroWBT306("DA1", nDUCanal1DA1.Value, gcstAsyncOLSendCmdWBT306Canal1DA1)
    End Sub

    Private Sub cmdEnviarCanal4DA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarCanal4DA1.Click
        SubEnviarParametroWBT306("DA4", nDUCanal4DA1.Value, gcstAsyncOLSendCmdWBT306Canal4DA1)
    End Sub

    Private Sub cmdEnviarFiltDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarFiltDef.Click
        SubEnviarParametroWBT306("FILD", nDUFiltroDefa.Value, gcstAsyncOLSendCmdWBT306FiltDef)
    End Sub

    Private Sub cmdEnviarErrDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarErrDef.Click
        SubEnviarParametroWBT306("ERRD", nDUErroDefa.Value, gcstAsyncOLSendCmdWBT306ErrDef)
    End Sub

    Private Sub cmdEnviarDA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarDA2.Click
        ' The DA2 sent here uses the same mnemonic and offset as the second register in
        ' cmdSendCmdDAs_Click, so either path overwrites the same _Config row.
        SubEnviarParametroWBT306("DA2", nDU_DA2.Value, gcstAsyncOLSendCmdWBT306DA2)
    End Sub

    Private Sub cmdLerMetaXs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerMetaXs.Click
        ' Each Ler handler pairs with the Enviar handler of the same mnemonic, but it shows the
        ' _Modbus row, not the _Config row that Enviar writes.
        SubLerParametroWBT306("MXS", txtMetaXS)
    End Sub

    Private Sub cmdLerCanal1DA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerCanal1DA1.Click
        SubLerParametroWBT306("DA1", txtCanal1DA1)
    End Sub

    Private Sub cmdLerCanal4DA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerCanal4DA1.Click
        SubLerParametroWBT306("DA4", txtCanal4DA1)
    End Sub

    Private Sub cmdLerFiltDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerFiltDef.Click
        SubLerParametroWBT306("FILD", txtFiltroDefa)
    End Sub

    Private Sub cmdLerErrDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerErrDef.Click
        SubLerParametroWBT306("ERRD", txtErroDefa)
    End Sub

    ''' <summary>
    ''' Clears the calibration results shown (nothing is sent): the ADLogger records a step only once
    ''' its boxes are filled again.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        If MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Thirteen result boxes are cleared. Any box not in this list keeps its text and
            ' colour.
            For Each txtValor As TextBox In New TextBox() {txtZeroEscalaXS, txtSpanEscalaXS, txtZeroEscalaRS, txtSpanEscalaRS, txtZeroAD1, txtSpanAD1, _
                                                            txtZeroCurr20mA, txtSpanCurr20mA, txtSaidaCurr1, txtSaidaCurr2, txtVC1DA_Out, txtVC4DA_Out, txtVC3DA_Out}
                txtValor.Text = String.Empty
                ' The background returns to the system control colour, dropping whatever colour
                ' marked the step's result.
                txtValor.BackColor = System.Drawing.SystemColors.Control
            Next
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Only closes the form; nothing is queued or saved here.
        Me.Close()
    End Sub
End Class
