Option Strict Off
Option Explicit On

Partial Public Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Calibração Temperatura"

    '*******************************************************************************
    'Função: Sub cmdWriteCoefCompTemp_F1_B_Click
    'Objetivo: Escreve o valor na memória de programa do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdWriteCoefCompTemp_F1_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_B.Click

        ' Queues a write of coefficient F1_B with command code 20.
        Dim lngCount As Long
        Dim sSend As String = ""

        ' Bit 0 of gintOnLineStatus marks the port as open. When it is clear, the click queues
        ' nothing and shows no message.
        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened


            lngCount = UBound(gAsyncCmmdSend) + 1
            ' Grows the queue by one slot, which the lines below fill. UBound fails if
            ' gAsyncCmmdSend was never allocated, so it must exist before any click. Every click
            ' adds another entry, so repeated clicks queue duplicate commands.
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim tByte() As Byte
            ' tByte must hold at least four elements after this call, or the indexing below
            ' throws.
            FunBln_Convert_FloatTo4Bytes(nUDCoefCompTemp_F1_B.Value, tByte)
            ' Rebuilds the payload so the float goes out from tByte(3) down to tByte(0), the
            ' reverse of the array order. A Byte times the Integer 256 widens to Integer, so this
            ' cannot overflow. Example: tByte = {1, 2, 3, 4} gives Temp3 = 4*256+3 = 1027 and
            ' Temp2 = 2*256+1 = 513.
            Dim Temp3 As Integer = (tByte(3) * 256) + tByte(2)
            Dim Temp2 As Integer = (tByte(1) * 256) + tByte(0)
            Dim Temp As String = ""
            ' Splitting the halves again gives Chr(4)+Chr(3)+Chr(2)+Chr(1) for that example,
            ' always exactly four characters.
            Temp = Chr(Temp3 \ 256) + Chr(Temp3 Mod 256) + Chr(Temp2 \ 256) + Chr(Temp2 Mod 256)

            ' Write frame: device address, "@", calibration password high byte then low byte,
            ' command code, then the four value bytes. Example: password 1234 goes as
            ' Chr(4)+Chr(210). Only a password in 0..65535 fits in the two bytes. Write codes run
            ' 20 to 24 in the order F1_B, F1_C, F1_D, F1_Media, F2_A.
            sSend = Chr(gbytID) + "@" + _
                    Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + _
                    Chr(20) + Temp

            gAsyncCmmdSend(lngCount).Buffer = sSend
            ' Every command on this screen uses the same TimeOut of 1000.
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            ' Write commands use CommandIndex 1953 to 1956 for F1 B, C, D and Media, and 1967 for
            ' F2_A. Read commands use 1958 to 1966, so every button has its own index.
            gAsyncCmmdSend(lngCount).CommandIndex = 1953

        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdWriteCoefCompTemp_F1_C_Click
    'Objetivo: Escreve o valor na memória de programa do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdWriteCoefCompTemp_F1_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_C.Click

        ' Queues a write of coefficient F1_C; it builds the same frame as F1_B.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened


            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim tByte() As Byte
            FunBln_Convert_FloatTo4Bytes(nUDCoefCompTemp_F1_C.Value, tByte)
            Dim Temp3 As Integer = (tByte(3) * 256) + tByte(2)
            Dim Temp2 As Integer = (tByte(1) * 256) + tByte(0)
            Dim Temp As String = ""
            Temp = Chr(Temp3 \ 256) + Chr(Temp3 Mod 256) + Chr(Temp2 \ 256) + Chr(Temp2 Mod 256)

            ' Command code 21 selects F1_C.
            sSend = Chr(gbytID) + "@" + _
                    Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + _
                    Chr(21) + Temp

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1954

        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdWriteCoefCompTemp_F1_D_Click
    'Objetivo: Escreve o valor na memória de programa do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdWriteCoefCompTemp_F1_D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_D.Click

        ' Queues a write of coefficient F1_D; it builds the same frame as F1_B.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened


            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim tByte() As Byte
            FunBln_Convert_FloatTo4Bytes(nUDCoefCompTemp_F1_D.Value, tByte)
            Dim Temp3 As Integer = (tByte(3) * 256) + tByte(2)
            Dim Temp2 As Integer = (tByte(1) * 256) + tByte(0)
            Dim Temp As String = ""
            Temp = Chr(Temp3 \ 256) + Chr(Temp3 Mod 256) + Chr(Temp2 \ 256) + Chr(Temp2 Mod 256)

            ' Command code 22 selects F1_D.
            sSend = Chr(gbytID) + "@" + _
                    Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + _
                    Chr(22) + Temp

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1955

        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdWriteCoefCompTemp_F1_Media_Click
    'Objetivo: Escreve o valor na memória de programa do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdWriteCoefCompTemp_F1_Media_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_Media.Click

        ' Queues a write of coefficient F1_Media; it builds the same frame as F1_B.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened


            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim tByte() As Byte
            FunBln_Convert_FloatTo4Bytes(nUDCoefCompTemp_F1_Media.Value, tByte)
            Dim Temp3 As Integer = (tByte(3) * 256) + tByte(2)
            Dim Temp2 As Integer = (tByte(1) * 256) + tByte(0)
            Dim Temp As String = ""
            Temp = Chr(Temp3 \ 256) + Chr(Temp3 Mod 256) + Chr(Temp2 \ 256) + Chr(Temp2 Mod 256)

            ' Command code 23 selects F1_Media.
            sSend = Chr(gbytID) + "@" + _
                    Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + _
                    Chr(23) + Temp

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1956

        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdReadCoefCompTemp_F1_B_Click
    'Objetivo: Efetua a leitura do valor armazenado na memória do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdReadCoefCompTemp_F1_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_B.Click

        ' Queues a read request for F1_B; no value from the form goes into the frame.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)


            ' sngValue is always 0, so the two trailing characters are always Chr(0)+Chr(0). A
            ' read frame is seven characters, against nine for a write.
            Dim sngValue As Single = 0


            ' Read frame: address, "@", password high and low byte, a one-character command code,
            ' then two trailing bytes. Read codes are consecutive characters, from ")" for F1_B
            ' through "1" for F2_Media.
            sSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + ")" + _
                    Chr(sngValue \ 256) + Chr(sngValue Mod 256)

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1958


        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdReadCoefCompTemp_F1_C_Click
    'Objetivo: Efetua a leitura do valor armazenado na memória do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdReadCoefCompTemp_F1_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_C.Click

        ' Queues a read request for F1_C, built like the F1_B read.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim sngValue As Single = 0


            ' Command code "*" selects F1_C.
            sSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + "*" + _
                    Chr(sngValue \ 256) + Chr(sngValue Mod 256)

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1959


        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdReadCoefCompTemp_F1_D_Click
    'Objetivo: Efetua a leitura do valor armazenado na memória do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdReadCoefCompTemp_F1_D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_D.Click

        ' Queues a read request for F1_D, built like the F1_B read.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim sngValue As Single = 0


            ' Command code "+" selects F1_D.
            sSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + "+" + _
                    Chr(sngValue \ 256) + Chr(sngValue Mod 256)

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1960


        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdReadCoefCompTemp_F1_Media_Click
    'Objetivo: Efetua a leitura do valor armazenado na memória do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdReadCoefCompTemp_F1_Media_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_Media.Click

        ' Queues a read request for F1_Media, built like the F1_B read.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim sngValue As Single = 0


            ' Command code "," selects F1_Media.
            sSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + "," + _
                    Chr(sngValue \ 256) + Chr(sngValue Mod 256)

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1961


        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdReadCoefCompTemp_F2_A_Click
    'Objetivo: Efetua a leitura do valor armazenado na memória do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdReadCoefCompTemp_F2_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_A.Click

        ' Queues a read request for F2_A, built like the F1_B read.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim sngValue As Single = 0


            ' Command code "-" selects F2_A.
            sSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + "-" + _
                    Chr(sngValue \ 256) + Chr(sngValue Mod 256)

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1962


        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdReadCoefCompTemp_F2_B_Click
    'Objetivo: Efetua a leitura do valor armazenado na memória do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdReadCoefCompTemp_F2_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_B.Click

        ' Queues a read request for F2_B, built like the F1_B read.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim sngValue As Single = 0


            ' Command code "." selects F2_B.
            sSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + "." + _
                    Chr(sngValue \ 256) + Chr(sngValue Mod 256)

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1963


        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdReadCoefCompTemp_F2_C_Click
    'Objetivo: Efetua a leitura do valor armazenado na memória do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdReadCoefCompTemp_F2_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_C.Click

        ' Queues a read request for F2_C, built like the F1_B read.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim sngValue As Single = 0


            ' Command code "/" selects F2_C.
            sSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + "/" + _
                    Chr(sngValue \ 256) + Chr(sngValue Mod 256)

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1964


        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdReadCoefCompTemp_F2_D_Click
    'Objetivo: Efetua a leitura do valor armazenado na memória do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdReadCoefCompTemp_F2_D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_D.Click

        ' Queues a read request for F2_D, built like the F1_B read.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim sngValue As Single = 0


            ' Command code "0" selects F2_D.
            sSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + "0" + _
                    Chr(sngValue \ 256) + Chr(sngValue Mod 256)

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1965


        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdReadCoefCompTemp_F2_Media_Click
    'Objetivo: Efetua a leitura do valor armazenado na memória do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdReadCoefCompTemp_F2_Media_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_Media.Click

        ' Queues a read request for F2_Media, built like the F1_B read.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim sngValue As Single = 0


            ' Command code "1" is the last read code on this screen.
            sSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + "1" + _
                    Chr(sngValue \ 256) + Chr(sngValue Mod 256)

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1966


        End If

    End Sub

    '*******************************************************************************
    'Função: Sub cmdWriteCoefCompTemp_F2_A_Click
    'Objetivo: Escreve o valor na memória de programa do WMT305
    'Parâmetros: Sender, EventArgs
    'Retorno: Nenhum
    '*******************************************************************************
    Private Sub cmdWriteCoefCompTemp_F2_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_A.Click

        ' Queues a write of coefficient F2_A; it builds the same frame as F1_B.
        Dim lngCount As Long
        Dim sSend As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            '(End) The port is opened


            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCount)

            Dim tByte() As Byte
            FunBln_Convert_FloatTo4Bytes(nUDCoefCompTemp_F2_A.Value, tByte)
            Dim Temp3 As Integer = (tByte(3) * 256) + tByte(2)
            Dim Temp2 As Integer = (tByte(1) * 256) + tByte(0)
            Dim Temp As String = ""
            Temp = Chr(Temp3 \ 256) + Chr(Temp3 Mod 256) + Chr(Temp2 \ 256) + Chr(Temp2 Mod 256)

            ' Command code 24 follows the F1_Media write code.
            sSend = Chr(gbytID) + "@" + _
                    Chr(gintSenhaCalibWMT305 \ 256) + Chr(gintSenhaCalibWMT305 Mod 256) + _
                    Chr(24) + Temp

            gAsyncCmmdSend(lngCount).Buffer = sSend
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = 1967

        End If

    End Sub

#End Region

End Class
