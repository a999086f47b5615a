Imports System.IO.Ports
Imports System.Threading
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.StyleFormatCondition

Partial Public Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queues a write of coefficient F1_C. The frame is the ID byte, "@", the password high byte,
    ''' the password low byte, command code 21 and four coefficient bytes, nine characters in all.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F1_C_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_C.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        ' Only bit 0 of gintOnLineStatus is tested. When it is clear, the click queues nothing and
        ' shows nothing.
        If (gintOnLineStatus And 1) Then
            ' Adds one slot after the current last element. gAsyncCmmdSend must already be
            ' allocated, because UBound on Nothing throws.
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            ' NumericUpDown.Value is a Decimal, so CSng rounds it to single precision before it is
            ' packed.
            floatvalue = CSng(nUDCoefCompTemp_F1_C.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            ' aux1 holds Bytes(3) and Bytes(2), and aux2 holds Bytes(1) and Bytes(0). Splitting
            ' them again below sends the bytes in the order 3, 2, 1, 0.
            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            ' For example, Bytes = {0, 0, 128, 63} gives aux1 = 63*256+128 = 16256 and aux2 = 0,
            ' so sCoeff is Chr(63), Chr(128), Chr(0), Chr(0).
            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            ' The password is split into a high and a low byte with \ and Mod. For example, 1234
            ' gives Chr(4) and Chr(210).
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(21) & sCoeff


            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            ' Each button sets its own CommandIndex. Writes use 1954 to 1956 and 1967 to 1968, and
            ' reads use 1958 to 1966.
            gAsyncCmmdSend(lLen).CommandIndex = 1954
        End If

    End Sub


    ''' <summary>
    ''' Same frame layout as the F1_C write, with command code 22.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F1_D_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_D.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            floatvalue = CSng(nUDCoefCompTemp_F1_D.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(22) & sCoeff


            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1955
        End If

    End Sub


    ''' <summary>
    ''' Same frame layout as the F1_C write, with command code 23.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F1_Media_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_Media.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            floatvalue = CSng(nUDCoefCompTemp_F1_Media.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(23) & sCoeff


            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1956
        End If


    End Sub


    ''' <summary>
    ''' Queues a read of coefficient F1_B. The frame is the ID byte, "@", the two password bytes,
    ''' one ASCII command character and two bytes taken from valor.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_B_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_B.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            ' valor is always 0, so both trailing characters are Chr(0) and every read frame ends
            ' with two zero bytes. The read codes run in ASCII order, from ")" (41) for F1_B to
            ' "1" (49) for F2_Media.
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & ")" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1958
        End If

    End Sub


    ''' <summary>
    ''' Same read frame, with command character "*" (42).
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_C_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_C.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "*" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1959
        End If

    End Sub

    ''' <summary>
    ''' Same read frame, with command character "+" (43).
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_D_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_D.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "+" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1960
        End If

    End Sub

    ''' <summary>
    ''' Same read frame, with command character "," (44).
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_Media_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_Media.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "," & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1961
        End If


    End Sub


    ''' <summary>
    ''' Same read frame, with command character "-" (45).
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_A_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_A.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "-" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1962
        End If

    End Sub

    ''' <summary>
    ''' Same read frame, with command character "." (46).
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_B_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_B.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "." & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1963
        End If

    End Sub

    ''' <summary>
    ''' Same read frame, with command character "/" (47).
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_C_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_C.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "/" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1964
        End If

    End Sub

    ''' <summary>
    ''' Same read frame, with command character "0" (48).
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_D_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_D.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "0" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1965
        End If

    End Sub

    ''' <summary>
    ''' Same read frame, with command character "1" (49).
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_Media_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_Media.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "1" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1966
        End If

    End Sub

    ''' <summary>
    ''' Same frame layout as the F1_C write, with command code 24.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F2_A_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_A.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            floatvalue = CSng(nUDCoefCompTemp_F2_A.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(24) & sCoeff

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1967
        End If

    End Sub

    ''' <summary>
    ''' Same frame layout as the F1_C write, with command code 25.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F2_B_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_B.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then

            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            floatvalue = CSng(nUDCoefCompTemp_F2_B.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(25) & sCoeff

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1968
        End If

    End Sub


End Class
