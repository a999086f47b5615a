' A status window for the currently selected piece of equipment. funbln_GetStatusAlarm reads three
' bit-field values (SALAR, SRELE, SGERA) from the equipment's "_Modbus" table. AtualizaLeds then
' maps each bit onto a bulb widget: 16 alarm bulbs, one relay bulb and 8 status bulbs. frmMain
' drives the refresh by calling funblnUpdateStatusALarm, which chains those two steps. The two
' relay buttons each look up the LDREL register offset in the same table and append a six-byte
' write command to the shared gAsyncCmmdSend array, but only while bit 0 of gintOnLineStatus is
' set.
Option Compare Text

Imports System.Math

Imports System.Management
Imports System.Drawing.Printing
Imports DAO
Imports vb = Microsoft.VisualBasic
Imports GraphicsServer
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Widgets


Public Class frmWCC201_MonitoraStatus

    Private Sub frmWCC201_MonitoraStatus_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim intIdEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)
        ' The title uses the same equipment name that selects the table queried later, so the
        ' caption shows which device's data is on screen.
        Me.Text = strNomeEqui & " Status"
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' Assigning MdiParent before the form is shown places this window inside frmMain's MDI
        ' area, and showing frmMain makes sure that parent is visible.
        frmMain.Show()
    End Sub

    'Chamada por frmMain
    Public Function funblnUpdateStatusALarm() As Boolean
        ' The three values start at zero, so any mnemonic missing from the table leaves its bulbs
        ' switched off.
        Dim pintVlrSALAR As Integer = 0
        Dim pintSRELE As Integer = 0
        Dim pintSGERA As Integer = 0
        Try
            ' When the read fails, the bulbs keep their previous state, because AtualizaLeds is
            ' skipped and False is returned.
            If funbln_GetStatusAlarm(pintVlrSALAR, pintSRELE, pintSGERA) = True Then
                AtualizaLeds(pintVlrSALAR, pintSRELE, pintSGERA)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Returns True on success even when no rows are found; in that case the ByRef arguments keep
    ''' the values the caller passed in. Returns False only when an exception occurs, for example a
    ''' missing table or a Valor that cannot convert to Integer.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrSALAR As Integer, _
                                             ByRef pintSRELE As Integer, _
                                             ByRef pintSGERA As Integer) As Boolean

        Dim rsModbus As DAO.Recordset = Nothing
        Try
            Dim strsql As String = ""
            Dim intIdEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

            ' The table name is built from the equipment name with any "]" removed, so the name
            ' cannot close the bracketed identifier early. The three mnemonics are fetched in a
            ' single query.
            strsql = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'SALAR' or Mnemonico = 'SRELE' or Mnemonico = 'SGERA' ; "
            rsModbus = gdbTrab.OpenRecordset(Name:=strsql, Type:=DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rsModbus.EOF = False Then
                Do While rsModbus.EOF = False
                    ' If a mnemonic appears in more than one row, the last row read overwrites the
                    ' earlier ones.
                    Select Case rsModbus.Fields("Mnemonico").Value
                        Case "SALAR"
                            pintVlrSALAR = rsModbus.Fields("Valor").Value
                        Case "SRELE"
                            pintSRELE = rsModbus.Fields("Valor").Value
                        Case "SGERA"
                            pintSGERA = rsModbus.Fields("Valor").Value
                    End Select
                    rsModbus.MoveNext()
                Loop
            Else
                ' An empty result is treated as success, so with the caller's zeros every bulb is
                ' turned off.
                rsModbus.Close()
                Return True
            End If

            rsModbus.Close()
            Return (True)

        Catch ex As Exception
            ' The recordset may still be Nothing if OpenRecordset itself threw, so it is closed
            ' only when it was actually assigned.
            If Not rsModbus Is Nothing Then rsModbus.Close()
            Return (False)
        End Try
    End Function


    ''' <summary>
    ''' Each bulb is the first Bulb of the first StopLight in its widget's DeviceList. Bit n of a
    ''' value (weight 2^n) drives bulb n+1 of its panel. For example, SALAR = 5 (binary 101) lights
    ''' Al1C1 and Al3C1 and clears Al2C1 and Al4C1 through Al16C1.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrSALAR As Integer, ByVal pintSRELE As Integer, ByVal pintSGERA As Integer)
        Dim intIdEqui As Integer = 0
        ' The equipment ID and name fetched here are not used further in this method.
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

        Dim objStopLightAl1C1 As StopLight = VbWidgetAl1C1.Widget.DeviceList(0)
        Dim objLedAl1C1 As Bulb = objStopLightAl1C1.BulbList.GetBulb(0)

        Dim objStopLightAl2C1 As StopLight = VbWidgetAl2C1.Widget.DeviceList(0)
        Dim objLedAl2C1 As Bulb = objStopLightAl2C1.BulbList.GetBulb(0)

        Dim objStopLightAl3C1 As StopLight = VbWidgetAl3C1.Widget.DeviceList(0)
        Dim objLedAl3C1 As Bulb = objStopLightAl3C1.BulbList.GetBulb(0)

        Dim objStopLightAl4C1 As StopLight = VbWidgetAl4C1.Widget.DeviceList(0)
        Dim objLedAl4C1 As Bulb = objStopLightAl4C1.BulbList.GetBulb(0)

        Dim objStopLightAl5C1 As StopLight = VbWidgetAl5C1.Widget.DeviceList(0)
        Dim objLedAl5C1 As Bulb = objStopLightAl5C1.BulbList.GetBulb(0)

        Dim objStopLightAl6C1 As StopLight = VbWidgetAl6C1.Widget.DeviceList(0)
        Dim objLedAl6C1 As Bulb = objStopLightAl6C1.BulbList.GetBulb(0)

        Dim objStopLightAl7C1 As StopLight = VbWidgetAl7C1.Widget.DeviceList(0)
        Dim objLedAl7C1 As Bulb = objStopLightAl7C1.BulbList.GetBulb(0)

        Dim objStopLightAl8C1 As StopLight = VbWidgetAl8C1.Widget.DeviceList(0)
        Dim objLedAl8C1 As Bulb = objStopLightAl8C1.BulbList.GetBulb(0)

        Dim objStopLightAl9C1 As StopLight = VbWidgetAl9C1.Widget.DeviceList(0)
        Dim objLedAl9C1 As Bulb = objStopLightAl9C1.BulbList.GetBulb(0)

        Dim objStopLightAl10C1 As StopLight = VbWidgetAl10C1.Widget.DeviceList(0)
        Dim objLedAl10C1 As Bulb = objStopLightAl10C1.BulbList.GetBulb(0)

        Dim objStopLightAl11C1 As StopLight = VbWidgetAl11C1.Widget.DeviceList(0)
        Dim objLedAl11C1 As Bulb = objStopLightAl11C1.BulbList.GetBulb(0)

        Dim objStopLightAl12C1 As StopLight = VbWidgetAl12C1.Widget.DeviceList(0)
        Dim objLedAl12C1 As Bulb = objStopLightAl12C1.BulbList.GetBulb(0)

        Dim objStopLightAl13C1 As StopLight = VbWidgetAl13C1.Widget.DeviceList(0)
        Dim objLedAl13C1 As Bulb = objStopLightAl13C1.BulbList.GetBulb(0)

        Dim objStopLightAl14C1 As StopLight = VbWidgetAl14C1.Widget.DeviceList(0)
        Dim objLedAl14C1 As Bulb = objStopLightAl14C1.BulbList.GetBulb(0)

        Dim objStopLightAl15C1 As StopLight = VbWidgetAl15C1.Widget.DeviceList(0)
        Dim objLedAl15C1 As Bulb = objStopLightAl15C1.BulbList.GetBulb(0)

        Dim objStopLightAl16C1 As StopLight = VbWidgetAl16C1.Widget.DeviceList(0)
        Dim objLedAl16C1 As Bulb = objStopLightAl16C1.BulbList.GetBulb(0)

        'Painel de Alarmes
        If (pintVlrSALAR And 1) = 1 Then
            objLedAl1C1.IsActive = True
        Else
            objLedAl1C1.IsActive = False
        End If

        If (pintVlrSALAR And 2) = 2 Then
            objLedAl2C1.IsActive = True
        Else
            objLedAl2C1.IsActive = False
        End If

        If (pintVlrSALAR And 4) = 4 Then
            objLedAl3C1.IsActive = True
        Else
            objLedAl3C1.IsActive = False
        End If

        If (pintVlrSALAR And 8) = 8 Then
            objLedAl4C1.IsActive = True
        Else
            objLedAl4C1.IsActive = False
        End If

        If (pintVlrSALAR And 16) = 16 Then
            objLedAl5C1.IsActive = True
        Else
            objLedAl5C1.IsActive = False
        End If

        If (pintVlrSALAR And 32) = 32 Then
            objLedAl6C1.IsActive = True
        Else
            objLedAl6C1.IsActive = False
        End If

        If (pintVlrSALAR And 64) = 64 Then
            objLedAl7C1.IsActive = True
        Else
            objLedAl7C1.IsActive = False
        End If

        If (pintVlrSALAR And 128) = 128 Then
            objLedAl8C1.IsActive = True
        Else
            objLedAl8C1.IsActive = False
        End If

        If (pintVlrSALAR And 256) = 256 Then
            objLedAl9C1.IsActive = True
        Else
            objLedAl9C1.IsActive = False
        End If

        If (pintVlrSALAR And 512) = 512 Then
            objLedAl10C1.IsActive = True
        Else
            objLedAl10C1.IsActive = False
        End If

        If (pintVlrSALAR And 1024) = 1024 Then
            objLedAl11C1.IsActive = True
        Else
            objLedAl11C1.IsActive = False
        End If

        If (pintVlrSALAR And 2048) = 2048 Then
            objLedAl12C1.IsActive = True
        Else
            objLedAl12C1.IsActive = False
        End If

        If (pintVlrSALAR And 4096) = 4096 Then
            objLedAl13C1.IsActive = True
        Else
            objLedAl13C1.IsActive = False
        End If

        If (pintVlrSALAR And 8192) = 8192 Then
            objLedAl14C1.IsActive = True
        Else
            objLedAl14C1.IsActive = False
        End If

        If (pintVlrSALAR And 16384) = 16384 Then
            objLedAl15C1.IsActive = True
        Else
            objLedAl15C1.IsActive = False
        End If

        If (pintVlrSALAR And 32768) = 32768 Then
            objLedAl16C1.IsActive = True
        Else
            objLedAl16C1.IsActive = False
        End If

        'Painel de Relé
        Dim objStopLightRele1 As StopLight = VbWidgetRele1.Widget.DeviceList(0)
        Dim objLedRele1 As Bulb = objStopLightRele1.BulbList.GetBulb(0)


        ' Only bit 0 of SRELE is shown, so SRELE = 3 lights the relay bulb exactly as SRELE = 1
        ' does.
        If (pintSRELE And 1) = 1 Then
            objLedRele1.IsActive = True
        Else
            objLedRele1.IsActive = False
        End If

        'Painel de Status
        Dim objStopLightStsGeral1 As StopLight = VbWidgetStatusMem.Widget.DeviceList(0)
        Dim objLedStsGeral1 As Bulb = objStopLightStsGeral1.BulbList.GetBulb(0)

        Dim objStopLightStsGeral2 As StopLight = VbStatusBalTarada.Widget.DeviceList(0)
        Dim objLedStsGeral2 As Bulb = objStopLightStsGeral2.BulbList.GetBulb(0)

        Dim objStopLightStsGeral3 As StopLight = VbStatusAnomaliaTempIn.Widget.DeviceList(0)
        Dim objLedStsGeral3 As Bulb = objStopLightStsGeral3.BulbList.GetBulb(0)

        Dim objStopLightStsGeral4 As StopLight = VbStatusAnomaliaTensaoCel.Widget.DeviceList(0)
        Dim objLedStsGeral4 As Bulb = objStopLightStsGeral4.BulbList.GetBulb(0)

        Dim objStopLightStsGeral5 As StopLight = VbStatusAnomaliaCelula.Widget.DeviceList(0)
        Dim objLedStsGeral5 As Bulb = objStopLightStsGeral5.BulbList.GetBulb(0)

        Dim objStopLightStsGeral6 As StopLight = VbStatusPesoExcedido.Widget.DeviceList(0)
        Dim objLedStsGeral6 As Bulb = objStopLightStsGeral6.BulbList.GetBulb(0)

        Dim objStopLightStsGeral7 As StopLight = VbStatusPesagemNegativa.Widget.DeviceList(0)
        Dim objLedStsGeral7 As Bulb = objStopLightStsGeral7.BulbList.GetBulb(0)

        Dim objStopLightStsGeral8 As StopLight = VbStatusPesagemInstal.Widget.DeviceList(0)
        Dim objLedStsGeral8 As Bulb = objStopLightStsGeral8.BulbList.GetBulb(0)

        ' Only the low 8 bits of SGERA are tested, and each one drives one bulb in the status
        ' panel, in the order the widgets are declared above.
        If (pintSGERA And 1) = 1 Then
            objLedStsGeral1.IsActive = True
        Else
            objLedStsGeral1.IsActive = False
        End If
        If (pintSGERA And 2) = 2 Then
            objLedStsGeral2.IsActive = True
        Else
            objLedStsGeral2.IsActive = False
        End If
        If (pintSGERA And 4) = 4 Then
            objLedStsGeral3.IsActive = True
        Else
            objLedStsGeral3.IsActive = False
        End If
        If (pintSGERA And 8) = 8 Then
            objLedStsGeral4.IsActive = True
        Else
            objLedStsGeral4.IsActive = False
        End If
        If (pintSGERA And 16) = 16 Then
            objLedStsGeral5.IsActive = True
        Else
            objLedStsGeral5.IsActive = False
        End If
        If (pintSGERA And 32) = 32 Then
            objLedStsGeral6.IsActive = True
        Else
            objLedStsGeral6.IsActive = False
        End If
        If (pintSGERA And 64) = 64 Then
            objLedStsGeral7.IsActive = True
        Else
            objLedStsGeral7.IsActive = False
        End If
        If (pintSGERA And 128) = 128 Then
            objLedStsGeral8.IsActive = True
        Else
            objLedStsGeral8.IsActive = False
        End If

        ' Repaints the form so that all bulb changes made above appear together.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Does nothing while bit 0 of gintOnLineStatus is clear. Otherwise it queues a write of value
    ''' 4 to the LDREL register.
    ''' </summary>
    Private Sub cmdForceRele1_Click(sender As System.Object, e As System.EventArgs) Handles cmdForceRele1.Click
        Dim index As Long = 0
        Dim strAux As String = ""
        Dim intIndex As Integer, intWidgetSelected As Integer

        ' The array is grown by one slot before the database lookup. The slot is filled only when
        ' the lookup succeeds, and it is removed again when it fails.
        If gintOnLineStatus And 1 Then
            index = UBound(gAsyncCmmdSend, 1) + 1
            ReDim Preserve gAsyncCmmdSend(index)

            Dim intIdEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Dim strsql As String = ""
            Dim rsModbus As DAO.Recordset
            Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

            strsql = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'LDREL' ; "
            rsModbus = gdbTrab.OpenRecordset(Name:=strsql, Type:=DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intRegisterAddress As Integer = 0
            If rsModbus.EOF = False Then
                ' When several rows carry LDREL, the first row's Offset is used.
                intRegisterAddress = rsModbus.Fields("Offset").Value
            Else
                rsModbus.Close()
                ' Shrinks the array back to its previous upper bound, so the failed click leaves
                ' no empty entry behind.
                ReDim Preserve gAsyncCmmdSend(index - 1)
                ' The message text is taken from GetStrings, offset by gintLanguage.
                MsgBox(GetStrings(233 + gintLanguage), vbExclamation)
                Exit Sub
            End If

            rsModbus.Close()

            ' The frame follows the Modbus write-single-register layout: address byte, function 6,
            ' register address high and low, value high and low. For example, Offset 300 gives
            ' bytes 1 and 44 (300 \ 256 = 1, 300 Mod 256 = 44), and the value bytes are 0 and 4.
            ' Offsets above 65535 would not fit in the two address bytes.
            strAux = Chr(gbytID) & Chr(6) & Chr(intRegisterAddress \ 256) & Chr(intRegisterAddress Mod 256) & Chr(0) & Chr(4)
            gAsyncCmmdSend(index).Buffer = strAux
            ' The entry carries a TimeOut of 1000 and CommandIndex 1504, which tells it apart from
            ' the 1503 used by the reset button.
            gAsyncCmmdSend(index).TimeOut = 1000
            gAsyncCmmdSend(index).CommandIndex = 1504
        End If

    End Sub

    ''' <summary>
    ''' Same steps as cmdForceRele1_Click against the same LDREL register, but it writes value 3 and
    ''' tags the entry with CommandIndex 1503.
    ''' </summary>
    Private Sub cmdResetRele1_Click(sender As System.Object, e As System.EventArgs) Handles cmdResetRele1.Click
        Dim index As Long = 0
        Dim strAux As String = ""
        Dim intIndex As Integer, intWidgetSelected As Integer

        If gintOnLineStatus And 1 Then
            index = UBound(gAsyncCmmdSend, 1) + 1
            ReDim Preserve gAsyncCmmdSend(index)

            Dim intIdEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Dim strsql As String = ""
            Dim rsModbus As DAO.Recordset
            Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

            strsql = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'LDREL' ; "
            rsModbus = gdbTrab.OpenRecordset(Name:=strsql, Type:=DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intRegisterAddress As Integer = 0
            If rsModbus.EOF = False Then
                intRegisterAddress = rsModbus.Fields("Offset").Value
            Else
                rsModbus.Close()
                ReDim Preserve gAsyncCmmdSend(index - 1)
                MsgBox(GetStrings(233 + gintLanguage), vbExclamation)
                Exit Sub
            End If

            rsModbus.Close()

            ' Differs from the force frame only in its last byte (3 instead of 4). For example,
            ' Offset 300 gives the bytes gbytID, 6, 1, 44, 0, 3.
            strAux = Chr(gbytID) & Chr(6) & Chr(intRegisterAddress \ 256) & Chr(intRegisterAddress Mod 256) & Chr(0) & Chr(3)
            gAsyncCmmdSend(index).Buffer = strAux
            gAsyncCmmdSend(index).TimeOut = 1000
            gAsyncCmmdSend(index).CommandIndex = 1503
        End If

    End Sub


    Private Sub cmdResetRele2_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub cmdForceRele2_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub GroupBox6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox6.Enter

    End Sub
End Class
