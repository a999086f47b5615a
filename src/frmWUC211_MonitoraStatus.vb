Option Compare Text
Imports DAO
Public Class frmWUC211_MonitoraStatus

    Private Sub frmWUC211_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Pega o nome do equipamento que estamos monitorando p/ por no Titulo do Form
        Dim intIDEqpto As Integer = 0
        Dim strNomeEquip As String = ""
        
        ' Only the name is used here. The ID is ignored.
        Call Sub_GetIDandNomeEqui(intIDEqpto, strNomeEquip)
        Me.Text = strNomeEquip & " Status"
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

#Region "Monitoração de estados"

    ''' <summary>
    ''' Returns False when the read fails or throws. In that case the LEDs keep their previous
    ''' state.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim pintVlrMSA1 As Integer = 0
        Dim pintSR01 As Integer = 0
        Dim pintSTDIV As Integer = 0

        Try

            If funbln_GetStatusAlarm(pintVlrMSA1, pintSR01, pintSTDIV) Then
                AtualizaLeds(pintVlrMSA1, pintSR01, pintSTDIV)
                funblnUpdateStatusALarm = True
            Else
                funblnUpdateStatusALarm = False
            End If
        Catch ex As Exception
            funblnUpdateStatusALarm = False
        End Try

    End Function

    ''' <summary>
    ''' The three values are returned ByRef. Callers should read them only when the function returns
    ''' True.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer, ByRef pintSTDIV As Integer) As Boolean

        'pintVlrMSA1
        '       bit0:   Alarme 1

        'pintSR01
        '       bit0:   Rele 1

        'pintSTDIV
        '       bit0:  Led Falha de Memória
        '       bit1:  Led Falha de Sensor

        Dim rst As Recordset = Nothing
        Try

            Dim strSQLAux As String = ""

            Dim intIDEqpto As Integer = 0
            Dim strNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(intIDEqpto, strNomeEquip)
            ' The table name comes from the equipment name, so each unit has its own
            ' "<name>_Modbus" table.
            strSQLAux = "SELECT * FROM [" & strNomeEquip & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' or Mnemonico = 'STDIV' ; "
            rst = gdbTrab.OpenRecordset(strSQLAux, RecordsetTypeEnum.dbOpenDynaset)
            'Se achou o registro o atualiza
            If Not rst.EOF Then
                ' A mnemonic with no row keeps its value of 0, so its LED shows as off.
                Do While Not (rst.EOF)

                    ' Option Compare Text makes these matches ignore case.
                    Select Case rst.Fields("Mnemonico").Value
                        Case "MSA1"
                            pintVlrMSA1 = rst.Fields("Valor").Value

                        Case "SR01"
                            pintSR01 = rst.Fields("Valor").Value

                        Case "STDIV"
                            pintSTDIV = rst.Fields("Valor").Value
                    End Select
                    rst.MoveNext()
                Loop
            Else
                rst.Close()
                funbln_GetStatusAlarm = False
                Exit Function
            End If
            rst.Close()
            funbln_GetStatusAlarm = True

        Catch ex As Exception
            If rst IsNot Nothing Then rst.Close()
            funbln_GetStatusAlarm = False
        End Try

    End Function

    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer, ByVal pintSTDIV As Integer)
        Dim intIDEqpto As Integer = 0
        Dim strNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(intIDEqpto, strNomeEquip)
        'Alarme1 (start em 0)

        Dim ldAlarme1 As GraphicsServer.GSNet.Widgets.StopLight = DirectCast(Me.VbWidgetAl1C1.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim bulblAlarme1 As GraphicsServer.GSNet.Widgets.Bulb = ldAlarme1.BulbList.GetBulb(0)
        If (pintVlrMSA1 And 1) = 1 Then
            bulblAlarme1.IsActive = True
        Else
            bulblAlarme1.IsActive = False
        End If

        'Relé1 (start em 0)
        Dim ldRele1 As GraphicsServer.GSNet.Widgets.StopLight = DirectCast(Me.VbWidgetRele1.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim bulblRele1 As GraphicsServer.GSNet.Widgets.Bulb = ldRele1.BulbList.GetBulb(0)
        If (pintSR01 And 1) = 1 Then
            bulblRele1.IsActive = True
        Else
            bulblRele1.IsActive = False
        End If

        Dim ldStatusMem As GraphicsServer.GSNet.Widgets.StopLight = DirectCast(Me.VbWidgetStatusMem.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim bulbStatusMem As GraphicsServer.GSNet.Widgets.Bulb = ldStatusMem.BulbList.GetBulb(0)
        Dim ldStatusSensor As GraphicsServer.GSNet.Widgets.StopLight = DirectCast(Me.VbWidgetStatusSensor.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim bulbStatusSensor As GraphicsServer.GSNet.Widgets.Bulb = ldStatusSensor.BulbList.GetBulb(0)


        If (pintSTDIV And 1) = 1 Then
            bulbStatusMem.IsActive = True
        Else
            bulbStatusMem.IsActive = False
        End If

        ' Bit 1 of STDIV is the sensor fault. For example, STDIV = 3 lights both fault LEDs and
        ' STDIV = 2 lights only the sensor LED.
        If (pintSTDIV And 2) = 2 Then
            bulbStatusSensor.IsActive = True
        Else
            bulbStatusSensor.IsActive = False
        End If
        ' Repaints now, so the LEDs change even if the caller keeps the UI thread busy.
        Me.Refresh()

    End Sub

#End Region

#Region "Force e Reset"


    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click

        Dim intBuffer_len As Long = 0   'Colocar na ultima posiçao do vetor de comandos

        Dim strCommandSend As String = ""   'String a ser enviada p/ a porta serial para forçar o rele 1

        ' Only bit 0 of the online status is tested. When the unit is offline the click does
        ' nothing and gives no message.
        If gintOnLineStatus And 1 Then
            Dim intIDEqpto As Integer = 0
            Dim strNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(intIDEqpto, strNomeEquip)
            'Pega o Offset do comando do rele 1
            Dim strSQLAux As String = ""
            strSQLAux = "SELECT * FROM [" & strNomeEquip & "_Modbus] Where Mnemonico = 'LDREL' ; "
            Dim rst As Recordset = gdbTrab.OpenRecordset(strSQLAux, RecordsetTypeEnum.dbOpenDynaset)
            Dim intOffSet As Integer = 0

            If Not rst.EOF Then
                intOffSet = rst.Fields("Offset").Value
            Else
                rst.Close()
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rst.Close()

            'Pega o tamanho do vetor de buffers  e acrescenta uma posicao mais
            intBuffer_len = UBound(gAsyncCmmdSend) + 1
            'Adiciona 1 elemento no buffer de saida de comandos
            ReDim Preserve gAsyncCmmdSend(0 To intBuffer_len)

            'Montando o pacote para o comando de force do rele 1 
            strCommandSend = Chr(gbytID) & Chr(&H6) & Chr(intOffSet \ 256) & Chr(intOffSet Mod 256) & Chr(0) & Chr(&H4)

            'Armazena o comando a ser enviado p/ o equip na porta serial
            gAsyncCmmdSend(intBuffer_len).Buffer = strCommandSend
            gAsyncCmmdSend(intBuffer_len).TimeOut = 1000
            ' 1204 marks this entry as the force command and 1203 marks the reset command.
            gAsyncCmmdSend(intBuffer_len).CommandIndex = 1204

        End If

    End Sub

    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        Dim intBuffer_len As Long = 0   'Colocar na ultima posiçao do vetor de comandos

        Dim strCommandSend As String = ""   'String a ser enviada p/ a porta serial para resetar o rele 1

        If gintOnLineStatus And 1 Then
            Dim intIDEqpto As Integer = 0
            Dim strNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(intIDEqpto, strNomeEquip)

            'Pega o Offset do comando do rele 1
            Dim strSQLAux As String = ""
            strSQLAux = "SELECT * FROM [" & strNomeEquip & "_Modbus] Where Mnemonico = 'LDREL' ; "
            Dim rst As Recordset = gdbTrab.OpenRecordset(strSQLAux, RecordsetTypeEnum.dbOpenDynaset)
            Dim intOffSet As Integer = 0

            If Not rst.EOF Then
                intOffSet = rst.Fields("Offset").Value
            Else
                rst.Close()
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rst.Close()

            'Pega o tamanho do vetor de buffers  e acrescenta uma posicao mais
            intBuffer_len = UBound(gAsyncCmmdSend) + 1
            'Adiciona 1 elemento no buffer de saida de comandos
            ReDim Preserve gAsyncCmmdSend(0 To intBuffer_len)

            'Montando o pacote para o comando de reset do rele 1 
            strCommandSend = Chr(gbytID) & Chr(&H6) & Chr(intOffSet \ 256) & Chr(intOffSet Mod 256) & Chr(0) & Chr(&H1)

            'Armazena o comando a ser enviado p/ o equip na porta serial
            gAsyncCmmdSend(intBuffer_len).Buffer = strCommandSend
            gAsyncCmmdSend(intBuffer_len).TimeOut = 1000
            gAsyncCmmdSend(intBuffer_len).CommandIndex = 1203

        End If

    End Sub




    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

 
End Class
