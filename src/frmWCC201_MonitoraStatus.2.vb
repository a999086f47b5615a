' Shows one piece of equipment's alarm, relay and general status as indicator lamps, and queues
' relay force and reset commands for it. A status refresh goes through funblnUpdateStatusALarm,
' which has funbln_GetStatusAlarm read the SALAR, SRELE and SGERA values from the equipment's
' "_Modbus" table in gdbTrab, then passes them to AtualizaLeds, which turns each bit into one
' lamp. The two relay buttons look up the LDREL register offset in that same table and append a
' six-byte write command to the shared gAsyncCmmdSend array, but only while bit 0 of
' gintOnLineStatus is set. Sub_GetIDandNomeEqui supplies the equipment name used both for the
' caption and for building the table name. Option Compare Text makes the Select Case on Mnemonico
' case-insensitive.
Option Compare Text

Imports DAO
Imports System.Threading
Imports MSWinsockLib
Imports System.Management
Imports System.Math
Imports Microsoft.VisualBasic.DateAndTime
Imports GraphicsServer.GSNet.Widgets

Public Class frmWCC201_MonitoraStatus

    ''' <summary>
    ''' The caption is built from the equipment name alone; the ID that Sub_GetIDandNomeEqui also
    ''' returns is ignored here.
    ''' </summary>
    Private Sub frmWCC201_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim IntTemp As Integer = 0
        Dim strNamEquip As String = ""

        Call Sub_GetIDandNomeEqui(IntTemp, strNamEquip)
        Text = strNamEquip + " Status"
    End Sub

    ''' <summary>
    ''' MdiParent is set before the form is first shown, so it opens as a child window inside
    ''' frmMain, which is shown at the same time.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
    End Sub

    ''' <summary>
    ''' Returns True only when the values were read and the lamps updated. Any exception, including
    ''' a failed lamp cast in AtualizaLeds, is swallowed and reported as False, so the caller cannot
    ''' tell which step failed.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        ' Zero defaults mean that a mnemonic with no row in the table leaves all of its lamps
        ' switched off.
        Dim lintVlrSALAR As Integer = 0
        Dim lintSRELE As Integer = 0
        Dim lintSGERA As Integer = 0

        Try
            If funbln_GetStatusAlarm(lintVlrSALAR, lintSRELE, lintSGERA) Then
                AtualizaLeds(lintVlrSALAR, lintSRELE, lintSGERA)
                funblnUpdateStatusALarm = True
            Else
                funblnUpdateStatusALarm = False
            End If

        Catch ex As Exception
            funblnUpdateStatusALarm = False

        End Try
    End Function

    ''' <summary>
    ''' Results come back through the ByRef arguments. A mnemonic that has no row leaves the
    ''' caller's variable unchanged, and a duplicate row overwrites the earlier one, so the last row
    ''' read wins.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrSALAR As Integer, ByRef pintSRELE As Integer, ByRef pintSGERA As Integer) As Boolean

        Dim recTemp As Recordset = Nothing
        Try
            Dim strSQL As String = ""
            Dim lintIDEQP As Integer = 0
            Dim strNAMEQP As String = ""

            Call Sub_GetIDandNomeEqui(lintIDEQP, strNAMEQP)
            ' Removing "]" stops the equipment name from closing the bracketed identifier early; a
            ' name EQ1 gives the table [EQ1_Modbus].
            strSQL = "SELECT * FROM [" & Replace(strNAMEQP, "]", "") & "_Modbus] Where Mnemonico = 'SALAR' or Mnemonico = 'SRELE' or Mnemonico = 'SGERA' ; "
            recTemp = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If Not recTemp.EOF Then
                Do While Not recTemp.EOF
                    ' With Option Compare Text, a row stored as "salar" also matches. Valor is
                    ' converted to Integer on assignment, and a non-numeric or Null value throws
                    ' and lands in the Catch.
                    Select Case recTemp.Fields("Mnemonico").Value
                        Case "SALAR" : pintVlrSALAR = recTemp.Fields("Valor").Value
                        Case "SRELE" : pintSRELE = recTemp.Fields("Valor").Value
                        Case "SGERA" : pintSGERA = recTemp.Fields("Valor").Value
                    End Select
                    recTemp.MoveNext()
                Loop
            Else
                ' The function's return value is still False here, so Not makes it True. An empty
                ' result set is therefore reported as success, with every output left untouched.
                funbln_GetStatusAlarm = Not funbln_GetStatusAlarm
                recTemp.Close()
                Exit Function
            End If

            recTemp.Close()
            funbln_GetStatusAlarm = True

        Catch ex As Exception
            ' recTemp stays Nothing if OpenRecordset itself threw, so the close is guarded.
            If Not recTemp Is Nothing Then recTemp.Close()
            funbln_GetStatusAlarm = False

        End Try
    End Function

    ''' <summary>
    ''' Each lamp is bulb 0 of the first device in its widget, cast to StopLight. SALAR bits 0 to 15
    ''' drive Al1 to Al16, SRELE bit 0 drives Rele1, and SGERA bits 0 to 7 drive the eight status
    ''' lamps. Every lamp is set both on and off, so no stale state survives a refresh. Higher bits
    ''' are ignored.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrSALAR As Integer, ByVal pintSRELE As Integer, ByVal pintSGERA As Integer)
        Dim intIDEQP As Integer = 0
        Dim strNAMEQP As String = ""
        Call Sub_GetIDandNomeEqui(intIDEQP, strNAMEQP)

        ' If a widget's first device is not a StopLight, CType throws here before any lamp
        ' changes, and the caller's Try turns that into False.
        Dim VbWidgetAl1C1Stop As Bulb = CType(VbWidgetAl1C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl2C1Stop As Bulb = CType(VbWidgetAl2C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl3C1Stop As Bulb = CType(VbWidgetAl3C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl4C1Stop As Bulb = CType(VbWidgetAl4C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)

        Dim VbWidgetAl5C1Stop As Bulb = CType(VbWidgetAl5C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl6C1Stop As Bulb = CType(VbWidgetAl6C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl7C1Stop As Bulb = CType(VbWidgetAl7C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl8C1Stop As Bulb = CType(VbWidgetAl8C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)

        Dim VbWidgetAl9C1Stop As Bulb = CType(VbWidgetAl9C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl10C1Stop As Bulb = CType(VbWidgetAl10C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl11C1Stop As Bulb = CType(VbWidgetAl11C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl12C1Stop As Bulb = CType(VbWidgetAl12C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)

        Dim VbWidgetAl13C1Stop As Bulb = CType(VbWidgetAl13C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl14C1Stop As Bulb = CType(VbWidgetAl14C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl15C1Stop As Bulb = CType(VbWidgetAl15C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbWidgetAl16C1Stop As Bulb = CType(VbWidgetAl16C1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)

        ' Worked example: SALAR = 5 (binary 101) satisfies the tests for 1 and 4, so Al1 and Al3
        ' light and the other fourteen alarm lamps are cleared.
        If (pintVlrSALAR And 1) = 1 Then
            VbWidgetAl1C1Stop.IsActive = True
        Else
            VbWidgetAl1C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 2) = 2 Then
            VbWidgetAl2C1Stop.IsActive = True
        Else
            VbWidgetAl2C1Stop.IsActive = False
        End If

        If (pintVlrSALAR And 4) = 4 Then
            VbWidgetAl3C1Stop.IsActive = True
        Else
            VbWidgetAl3C1Stop.IsActive = False
        End If

        If (pintVlrSALAR And 8) = 8 Then
            VbWidgetAl4C1Stop.IsActive = True
        Else
            VbWidgetAl4C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 16) = 16 Then
            VbWidgetAl5C1Stop.IsActive = True
        Else
            VbWidgetAl5C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 32) = 32 Then
            VbWidgetAl6C1Stop.IsActive = True
        Else
            VbWidgetAl6C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 64) = 64 Then
            VbWidgetAl7C1Stop.IsActive = True
        Else
            VbWidgetAl7C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 128) = 128 Then
            VbWidgetAl8C1Stop.IsActive = True
        Else
            VbWidgetAl8C1Stop.IsActive = False
        End If

        If (pintVlrSALAR And 256) = 256 Then
            VbWidgetAl9C1Stop.IsActive = True
        Else
            VbWidgetAl9C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 512) = 512 Then
            VbWidgetAl10C1Stop.IsActive = True
        Else
            VbWidgetAl10C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 1024) = 1024 Then
            VbWidgetAl11C1Stop.IsActive = True
        Else
            VbWidgetAl11C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 2048) = 2048 Then
            VbWidgetAl12C1Stop.IsActive = True
        Else
            VbWidgetAl12C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 4096) = 4096 Then
            VbWidgetAl13C1Stop.IsActive = True
        Else
            VbWidgetAl13C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 8192) = 8192 Then
            VbWidgetAl14C1Stop.IsActive = True
        Else
            VbWidgetAl14C1Stop.IsActive = False
        End If
        If (pintVlrSALAR And 16384) = 16384 Then
            VbWidgetAl15C1Stop.IsActive = True
        Else
            VbWidgetAl15C1Stop.IsActive = False
        End If
        ' 32768 is bit 15, the last alarm bit tested; a value such as 65536 lights no alarm lamp
        ' at all.
        If (pintVlrSALAR And 32768) = 32768 Then
            VbWidgetAl16C1Stop.IsActive = True
        Else
            VbWidgetAl16C1Stop.IsActive = False
        End If

        Dim VbWidgetRele1Stop As Bulb = CType(VbWidgetRele1.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        ' Only bit 0 of SRELE is shown; any other relay bits are not displayed.
        If (pintSRELE And 1) = 1 Then
            VbWidgetRele1Stop.IsActive = True
        Else
            VbWidgetRele1Stop.IsActive = False
        End If

        'Status SGERA
        Dim VbStatusMemStop As Bulb = CType(VbWidgetStatusMem.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbStatusBalTaradaStop As Bulb = CType(VbStatusBalTarada.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbStatusAnomTempIn As Bulb = CType(VbStatusAnomaliaTempIn.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbStatusAnomTensaoCel As Bulb = CType(VbStatusAnomaliaTensaoCel.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)

        Dim VbStatusAnomCelula As Bulb = CType(VbStatusAnomaliaCelula.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbStatusPesoExcedidoStop As Bulb = CType(VbStatusPesoExcedido.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbStatusPesagemNegativaStop As Bulb = CType(VbStatusPesagemNegativa.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        Dim VbStatusPesagemInstalStop As Bulb = CType(VbStatusPesagemInstal.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)

        ' Worked example: SGERA = 34 (32 + 2) lights the tared-scale and weight-exceeded lamps and
        ' clears the other six.
        If (pintSGERA And 1) = 1 Then
            VbStatusMemStop.IsActive = True
        Else
            VbStatusMemStop.IsActive = False
        End If
        If (pintSGERA And 2) = 2 Then
            VbStatusBalTaradaStop.IsActive = True
        Else
            VbStatusBalTaradaStop.IsActive = False
        End If
        If (pintSGERA And 4) = 4 Then
            VbStatusAnomTempIn.IsActive = True
        Else
            VbStatusAnomTempIn.IsActive = False
        End If
        If (pintSGERA And 8) = 8 Then
            VbStatusAnomTensaoCel.IsActive = True
        Else
            VbStatusAnomTensaoCel.IsActive = False
        End If
        If (pintSGERA And 16) = 16 Then
            VbStatusAnomCelula.IsActive = True
        Else
            VbStatusAnomCelula.IsActive = False
        End If
        If (pintSGERA And 32) = 32 Then
            VbStatusPesoExcedidoStop.IsActive = True
        Else
            VbStatusPesoExcedidoStop.IsActive = False
        End If
        If (pintSGERA And 64) = 64 Then
            VbStatusPesagemNegativaStop.IsActive = True
        Else
            VbStatusPesagemNegativaStop.IsActive = False
        End If
        If (pintSGERA And 128) = 128 Then
            VbStatusPesagemInstalStop.IsActive = True
        Else
            VbStatusPesagemInstalStop.IsActive = False
        End If

        ' Repaints the form right away so the new lamp states show without waiting for the next
        ' paint cycle.
        Refresh()

    End Sub


    ''' <summary>
    ''' Runs only when bit 0 of gintOnLineStatus is set, because the And result becomes the If
    ''' condition. Otherwise the click does nothing, with no message.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim lngIndex4GenRele As Long = 0
        Dim strAsyncCmmd As String = ""

        If gintOnLineStatus And 1 Then
            ' Grows the shared queue by one slot before the register lookup. The lookup's failure
            ' branch shrinks it back, so no empty entry is left behind.
            lngIndex4GenRele = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex4GenRele)

            Dim lintIDEQP As Integer = 0
            Dim strNAMEQP As String = ""
            Dim strSQL As String = ""
            Dim recTemp As Recordset

            Call Sub_GetIDandNomeEqui(lintIDEQP, strNAMEQP)
            strSQL = "SELECT * FROM [" & Replace(strNAMEQP, "]", "") & "_Modbus] Where Mnemonico = 'LDREL' ; "
            recTemp = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            Dim lngAddressCommand As Integer = 0

            If Not recTemp.EOF Then
                ' Offset is the register address that the write command will target.
                lngAddressCommand = recTemp.Fields("Offset").Value
            Else
                recTemp.Close()
                ReDim Preserve gAsyncCmmdSend(lngIndex4GenRele - 1)
                ' GetStrings index 233 plus gintLanguage picks the message in the current
                ' interface language.
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            recTemp.Close()

            'EXECUTA A ALTERAÇÃO
            strAsyncCmmd = Chr(gbytID) + Chr(6) + Chr(lngAddressCommand \ 256) + Chr(lngAddressCommand Mod 256) + Chr(0) + Chr(4)

            'CONFIG_INIT
            gAsyncCmmdSend(lngIndex4GenRele).Buffer = strAsyncCmmd
            ' The buffer just built is a Modbus single-register write: unit ID gbytID, function
            ' code 6, address high then low byte, then value 0x0004. An offset of 300, for
            ' example, gives address bytes 1 and 44.
            gAsyncCmmdSend(lngIndex4GenRele).TimeOut = 1000
            ' CommandIndex 1504 tags this as the force command; reset uses 1503 and value 3, and
            ' everything else about the two queued entries is the same.
            gAsyncCmmdSend(lngIndex4GenRele).CommandIndex = 1504

        End If
    End Sub

    ''' <summary>
    ''' Mirrors cmdForceRele1_Click step by step, except that it writes the value 3 and tags the
    ''' entry with CommandIndex 1503.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
            Dim lngIndex4GenRele As Long = 0
            Dim strAsyncCmmd As String = ""

            If gintOnLineStatus And 1 Then
                lngIndex4GenRele = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngIndex4GenRele)

                Dim lintIDEQP As Integer = 0
                Dim strNAMEQP As String = ""
                Dim strSQL As String = ""
                Dim recTemp As Recordset

                Call Sub_GetIDandNomeEqui(lintIDEQP, strNAMEQP)
                strSQL = "SELECT * FROM [" & Replace(strNAMEQP, "]", "") & "_Modbus] Where Mnemonico = 'LDREL' ; "
                recTemp = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                Dim lngAddressCommand As Integer = 0

                If Not recTemp.EOF Then
                    lngAddressCommand = recTemp.Fields("Offset").Value
                Else
                    recTemp.Close()
                    ' Shrinking the queue back to its previous upper bound removes the slot
                    ' reserved above, since no command is queued when LDREL is missing.
                    ReDim Preserve gAsyncCmmdSend(lngIndex4GenRele - 1)
                    MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                recTemp.Close()

                'EXECUTA A ALTERAÇÃO
                strAsyncCmmd = Chr(gbytID) + Chr(6) + Chr(lngAddressCommand \ 256) + Chr(lngAddressCommand Mod 256) + Chr(0) + Chr(3)

                'CONFIG_INIT
                gAsyncCmmdSend(lngIndex4GenRele).Buffer = strAsyncCmmd
                gAsyncCmmdSend(lngIndex4GenRele).TimeOut = 1000
                gAsyncCmmdSend(lngIndex4GenRele).CommandIndex = 1503

            End If

    End Sub

    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closing the form only ends this MDI child; frmMain stays open.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub GroupBox6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox6.Enter

    End Sub
End Class
