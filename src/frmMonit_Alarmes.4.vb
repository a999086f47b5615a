' Four button handlers on this alarm form each queue one Modbus write (function code 6) to the
' connected equipment, but only while the program is on line. Each handler looks up the register
' offset of mnemonic R101 in the equipment's "_Modbus" table in gdbTrab. It packs the slave ID,
' function code, offset and value into a string and appends that string, with a timeout and a
' command index, to the shared gAsyncCmmdSend array. If gblnReadWUI211AL is set, the handler stops
' this form's alarm timer and enables frmMain's on-line timer. The buttons differ only in the
' value written (1, 2, 4 or 8) and in the command index.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Management
Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues a write of value 1 to register R101 under command index 38. Nothing happens unless
    ''' bit 0 of gintOnLineStatus is set.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResetRele1.Click
        Dim lngNumCmmnd As Long = 0
        Dim strQuery As String
        Dim strNomeEqui As String = ""
        Dim strcomando As String = ""
        Dim rs As DAO.Recordset
        Dim intOffset As Integer

        With Me
            'esta funcionalidade so é permitida em Modo On Line
            If (gintOnLineStatus And 1) Then
                ' The new slot is reserved before the lookup, so the early exit below must shrink
                ' the array by one again. Otherwise an empty entry would remain at the end of
                ' gAsyncCmmdSend.
                lngNumCmmnd = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngNumCmmnd)

                'Obter o nome do equipamento  para seelccionar na tabela de Modbus
                Sub_GetIDandNomeEqui(0, strNomeEqui)

                'Obter o Offset do comando 0 da tabela Modbus
                strQuery = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus]" & " Where Mnemonico = 'R101' ; "
                ' Stripping "]" from the name keeps it inside the bracketed table name; for
                ' example, equipment "X" gives table [X_Modbus]. Only the first matching row is
                ' read.
                rs = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rs.EOF Then
                    intOffset = rs.Fields("Offset").Value
                Else
                    'Comando não está definido
                    rs.Close()
                    ' Releases the slot reserved above (for example, UBound goes back from 5 to 4)
                    ' before showing the localized "command not defined" message, whose string
                    ' index is shifted by gintLanguage.
                    ReDim Preserve gAsyncCmmdSend(lngNumCmmnd - 1)
                    MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                rs.Close()

                ' The frame is slave ID, function 6, register offset high byte then low byte, then
                ' value high byte 0 and low byte 1. An offset of 300 gives bytes 1 and 44 (300 \
                ' 256 = 1, 300 Mod 256 = 44). The offset must stay within 0 to 65535 so that each
                ' half fits in one byte.
                strcomando = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(1)

                gAsyncCmmdSend(lngNumCmmnd).Buffer = strcomando 'Comando a Enviar pela Porta
                gAsyncCmmdSend(lngNumCmmnd).TimeOut = 1000
                gAsyncCmmdSend(lngNumCmmnd).CommandIndex = 38
                ' When gblnReadWUI211AL is set, this form's tmrWUI211Alarme is stopped and
                ' frmMain.tmrOnLineComm is enabled.
                If gblnReadWUI211AL Then
                    tmrWUI211Alarme.Enabled = False
                    frmMain.tmrOnLineComm.Enabled = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Follows the same flow as cmdResetRele1 but writes value 2 to the same R101 register under
    ''' command index 39.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResetRele2.Click
        Dim lngNumCmmnd As Long = 0
        Dim strQuery As String
        Dim strNomeEqui As String = ""
        Dim strcomando As String = ""
        Dim rs As DAO.Recordset
        Dim intOffset As Integer

        With Me
            'esta funcionalidade so é permitida em Modo On Line
            If (gintOnLineStatus And 1) Then
                lngNumCmmnd = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngNumCmmnd)

                'Obter o nome do equipamento  para seelccionar na tabela de Modbus
                Sub_GetIDandNomeEqui(0, strNomeEqui)

                'Obter o Offset do comando 0 da tabela Modbus
                strQuery = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus]" & " Where Mnemonico = 'R101' ; "
                rs = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rs.EOF Then
                    intOffset = rs.Fields("Offset").Value
                Else
                    'Comando não está definido
                    rs.Close()
                    ReDim Preserve gAsyncCmmdSend(lngNumCmmnd - 1)
                    MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                rs.Close()

                ' Only the last byte differs from cmdResetRele1. Value 2 is a single bit, one
                ' place above value 1.
                strcomando = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(2)

                gAsyncCmmdSend(lngNumCmmnd).Buffer = strcomando 'Comando a Enviar pela Porta
                gAsyncCmmdSend(lngNumCmmnd).TimeOut = 1000
                gAsyncCmmdSend(lngNumCmmnd).CommandIndex = 39
                If gblnReadWUI211AL Then
                    tmrWUI211Alarme.Enabled = False
                    frmMain.tmrOnLineComm.Enabled = True
                End If
            End If
        End With

    End Sub

    Private Sub GroupBox19_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gbAlarme2Canal3.Enter

    End Sub

    Private Sub GroupBox13_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gbAlarme2Canal9.Enter

    End Sub

    Private Sub VbWidgetRele2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VbWidgetRele2.Load

    End Sub

    ''' <summary>
    ''' Writes value 4 to register R101 under command index 153. All four handlers read the same
    ''' R101 row, so they differ only in the value byte and the command index.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdForceRele1.Click
        Dim lngNumCmmnd As Long = 0
        Dim strQuery As String
        Dim strNomeEqui As String = ""
        Dim strcomando As String = ""
        Dim rs As DAO.Recordset
        Dim intOffset As Integer

        With Me
            'esta funcionalidade so é permitida em Modo On Line
            If (gintOnLineStatus And 1) Then
                lngNumCmmnd = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngNumCmmnd)

                'Obter o nome do equipamento  para seelccionar na tabela de Modbus
                Sub_GetIDandNomeEqui(0, strNomeEqui)

                'Obter o Offset do comando 0 da tabela Modbus
                strQuery = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus]" & " Where Mnemonico = 'R101' ; "
                rs = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rs.EOF Then
                    intOffset = rs.Fields("Offset").Value
                Else
                    'Comando não está definido
                    rs.Close()
                    ReDim Preserve gAsyncCmmdSend(lngNumCmmnd - 1)
                    MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                rs.Close()

                ' With an offset of 300 this builds the bytes ID, 6, 1, 44, 0, 4.
                strcomando = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(4)

                gAsyncCmmdSend(lngNumCmmnd).Buffer = strcomando 'Comando a Enviar pela Porta
                gAsyncCmmdSend(lngNumCmmnd).TimeOut = 1000
                gAsyncCmmdSend(lngNumCmmnd).CommandIndex = 153
                If gblnReadWUI211AL Then
                    tmrWUI211Alarme.Enabled = False
                    frmMain.tmrOnLineComm.Enabled = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes value 8 to R101 under command index 154, the highest of the four single-bit values 1,
    ''' 2, 4 and 8.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdForceRele2.Click
        Dim lngNumCmmnd As Long = 0
        Dim strQuery As String
        Dim strNomeEqui As String = ""
        Dim strcomando As String = ""
        Dim rs As DAO.Recordset
        Dim intOffset As Integer

        With Me
            'esta funcionalidade so é permitida em Modo On Line
            If (gintOnLineStatus And 1) Then
                lngNumCmmnd = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngNumCmmnd)

                'Obter o nome do equipamento  para seelccionar na tabela de Modbus
                Sub_GetIDandNomeEqui(0, strNomeEqui)

                'Obter o Offset do comando 0 da tabela Modbus
                strQuery = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus]" & " Where Mnemonico = 'R101' ; "
                rs = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rs.EOF Then
                    intOffset = rs.Fields("Offset").Value
                Else
                    'Comando não está definido
                    rs.Close()
                    ' As in the other handlers, a missing R101 row undoes the reservation, so the
                    ' shared queue keeps its previous length.
                    ReDim Preserve gAsyncCmmdSend(lngNumCmmnd - 1)
                    MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                rs.Close()

                strcomando = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(8)

                ' Buffer, TimeOut and CommandIndex are all set on element lngNumCmmnd, the last
                ' element, which the ReDim above added.
                gAsyncCmmdSend(lngNumCmmnd).Buffer = strcomando 'Comando a Enviar pela Porta
                gAsyncCmmdSend(lngNumCmmnd).TimeOut = 1000
                gAsyncCmmdSend(lngNumCmmnd).CommandIndex = 154
                If gblnReadWUI211AL Then
                    tmrWUI211Alarme.Enabled = False
                    frmMain.tmrOnLineComm.Enabled = True
                End If
            End If
        End With

    End Sub

End Class
