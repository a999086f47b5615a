' Runs the main form's background communication cycles and refreshes the forms that show their
' data. Each BackgroundWorker reports progress 0 before its device call and 1 after it; the
' ProgressChanged handlers turn these into Rx/Tx status lights, or into progress-bar values for
' the upload. On the UI thread, RunWorkerCompleted reads the worker's result and refreshes
' whichever monitoring, chart, status or calibration forms the gintOnLineStatus flags select. The
' equipment code from Sub_GetIDandNomeEqui picks the device-specific form. funBln_ScreenAnimation
' drives widgets on user screens from values in the equipment's Modbus table, and the remaining
' handlers open forms or rewrite trend records.
Option Compare Text
#Region "Imports"
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kinds of change a flstTabFieldList record can carry, numbered 1 to 9. The numeric values are
    ''' part of the type, so keep them stable if they are stored or compared as integers.
    ''' </summary>
    Public Enum fenmChangesTypes As Integer
        chgFieldSize = 1
        chgAddNewField = 2
        chgAddUpDateField = 3
        chgAddNewTable = 4
        chgAlterarValorDAsWBT306 = 5
        chgAlterarValorRes12WMT305 = 6
        chgAlterarValorCTRL_COM_WMT305 = 7
        chgAlterarValorAUTO_LIMP_WMT305 = 8
        chgUpdateAllConfigTable_WMT305 = 9
    End Enum

    '----------------------------------------------------------------------
    ' Registro para salvar o tipa da muda alguma coisa, o nome da tabela
    ' o campo, o indexador da pesquisa e o nome do indexador
    '----------------------------------------------------------------------
    Public Structure flstTabFieldList
        ''' <summary>
        ''' One pending change: the table and field it targets, the field type and size, which
        ''' change kind applies, the optional index to search by, and the equipment it belongs to.
        ''' </summary>
        Dim TabName As String
        Dim FieldName As String
        Dim Type As Object
        Dim SIZE As Integer
        Dim TypeOfChange As fenmChangesTypes
        Dim HasIndex As Boolean
        Dim IndexName As String
        Dim EquipId As Integer
    End Structure
#Region "WMP511"
    '-------------------------------------------------------------------------
    '                               DOWORK
    '----------------------------------------------------------------------
#Region "bgwThread_Comm_03_WMP511"
    ''' <summary>
    ''' Worker thread for the WMP511 read cycle. e.Result stays Nothing when
    ''' FunBln_UpdateModbusTableWMP511 succeeds. Only when that call returns False is intNumRegs,
    ''' after the call, stored as the result code.
    ''' </summary>
    Private Sub bgwThread_Comm_03_WMP511_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_03_WMP511.DoWork
        Dim intNumRegs As Integer = 0

        ' Progress 0 before the device call lights Rx in the ProgressChanged handler, and progress
        ' 1 after it lights Tx, so the lights show which phase the cycle is in.
        bgwThread_Comm_03_WMP511.ReportProgress(0)
        If Not FunBln_UpdateModbusTableWMP511(intNumRegs) Then
            e.Result = intNumRegs
        End If
        bgwThread_Comm_03_WMP511.ReportProgress(1)
    End Sub


    ''' <summary>
    ''' Runs on the UI thread, so the status-bar images and the WMB101 config form's LEDs can be set
    ''' here and not in DoWork.
    ''' </summary>
    Private Sub bgwThread_Comm_03_WMP511_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_03_WMP511.ProgressChanged

        If e.ProgressPercentage = 1 Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
            ' The config form's LEDs are updated only while that form is open, so closing it never
            ' stops the cycle.
            If MGE_CheckIsFormOpened("frmWMB101_Config") Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(False, True)
            End If
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
            If MGE_CheckIsFormOpened("frmWMB101_Config") Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(True, False)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Reads the worker result on the UI thread and dispatches the refresh. An unset e.Result
    ''' (Nothing) compares equal to 0 here, so a successful read takes the first branch.
    ''' </summary>
    Private Sub bgwThread_Comm_03_WMP511_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_03_WMP511.RunWorkerCompleted
        Dim blnCommErr As Boolean = False
        Dim toMsgError As Integer
        Dim Nome_equipamento As String = ""

        ' toMsgError receives the selected equipment's code, which picks the device-specific form
        ' in each block below. Nome_equipamento is not used in this handler.
        Call Sub_GetIDandNomeEqui(toMsgError, Nome_equipamento)



        ' The blocks test independent bits of gintOnLineStatus, so several can run in one pass.
        ' Each assigns blnCommErr, so the last block that matches decides its final value.
        If e.Result = 0 Then ' Comunicação OK
            blnCommErr = True
            If (gintOnLineStatus And (EnumOnLineStatus.olMonitoracaoGrid)) = EnumOnLineStatus.olMonitoracaoGrid Then
                blnCommErr = frmmonitoracao.Funbln_AtualizaCamposDataGrid()
            End If

            If (gintOnLineStatus And (EnumOnLineStatus.olMonitAlarmePar)) = EnumOnLineStatus.olMonitAlarmePar Then

                ' Equipment codes 12 to 15 use the WUC401 status form. Every other code uses the
                ' general alarm form.
                If toMsgError = 12 Or toMsgError = 13 Or toMsgError = 14 Or toMsgError = 15 Then
                    blnCommErr = frmWUC401_MonitoraStatus.funblnWUC401_UpdateStatusALarm()

                Else
                    blnCommErr = frmMonit_Alarmes.funblnUpdateStatusALarm
                End If

            End If


            If (gintOnLineStatus And (EnumOnLineStatus.olMonitGrafico)) = EnumOnLineStatus.olMonitGrafico Then

                ' Each chart receives Not blnCommErr. For example, if only the chart flag is set,
                ' blnCommErr is still True from the line above, so the chart gets False. On the
                ' failure path blnCommErr is False, so the same call gets True.
                If toMsgError = 1 Or toMsgError = 5 Or toMsgError = 6 Then
                    blnCommErr = frmVBChart.FunblnUpdateChartWUI211(Not blnCommErr)

                ElseIf toMsgError = 4 Then
                    blnCommErr = frmVBChartWMP511.FunblnUpdateChartWMP511(Not blnCommErr)

                ElseIf toMsgError = 2 Or toMsgError = 26 Then
                    blnCommErr = frmVBChart.FunblnUpdateChartWUI211(Not blnCommErr)

                ElseIf toMsgError = 11 Then
                    blnCommErr = frmWMB101_Chart.FunblnUpdateChartWMB101(Not blnCommErr)

                ElseIf toMsgError = 12 Or toMsgError = 13 Or toMsgError = 14 Or toMsgError = 15 Then
                    blnCommErr = frmWUC401_Chart.FunblnUpdateChartWUC401(Not blnCommErr)

                End If

            End If

            ' Only equipment code 4 has a status form to refresh in this mode.
            If (gintOnLineStatus And (EnumOnLineStatus.olMonitStatus)) = EnumOnLineStatus.olMonitStatus Then
                If toMsgError = 4 Then
                    blnCommErr = frmWMP511.funBlnUpdateFormWMP511()
                End If
            End If

            ' Codes 2 and 26 use the WUC711 calibration form and codes 12 to 15 use the WUC401
            ' one. Any other code falls through to the general calibration form.
            If (gintOnLineStatus And (EnumOnLineStatus.olCalibragem)) = EnumOnLineStatus.olCalibragem Then
                If toMsgError = 2 Or toMsgError = 26 Then
                    blnCommErr = frmWUC711Calibration.funBlnUpdateCanais()
                ElseIf toMsgError >= 12 And toMsgError <= 15 Then
                    blnCommErr = frmWUC401_Calibracao.funBlnUpdateRegCalib
                Else
                    blnCommErr = frmGeneralCalibration.funBlnUpdateCanais()
                End If
            End If

            'Alarms
            If toMsgError = 11 Then
                ' For code 11 the alarm update is wrapped because it throws when its form is not
                ' open; the exception is swallowed so the rest of the cycle continues.
                Try
                    blnCommErr = funblnUpdateStatusALarm()
                Catch Ex As Exception
                    'SPIL->Se der erro o FORM não esta aberto ... passar adiante
                End Try


            End If

        Else ' Comunicação NOK
            blnCommErr = False
            ' Result 1 shows the invalid-register-address error and sets the status label. Result
            ' 2 does nothing here. Strings come from GetStrings at a base index offset by
            ' gintLanguage, so each language has its own block of entries.
            Select Case e.Result
                Case 1 ' Retorno por endereco Invalido de Registrador (rx3)
                    Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), CStr(2))
                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
                    ' Retorno por Ponto Nao Monitorado (rx2)
                Case 2

            End Select
            ' Charts are still updated on failure so they keep advancing. blnCommErr is False at
            ' this point, so each chart receives True.
            If (gintOnLineStatus And (EnumOnLineStatus.olMonitGrafico)) = EnumOnLineStatus.olMonitGrafico Then

                If toMsgError = 1 Or toMsgError = 5 Or toMsgError = 6 Then
                    blnCommErr = frmVBChart.FunblnUpdateChartWUI211(Not blnCommErr)

                ElseIf toMsgError = 4 Then
                    blnCommErr = frmVBChartWMP511.FunblnUpdateChartWMP511(Not blnCommErr)

                ElseIf toMsgError = 2 Or toMsgError = 26 Then
                    blnCommErr = frmVBChart.FunblnUpdateChartWUI211(Not blnCommErr)

                ElseIf toMsgError = 11 Then
                    blnCommErr = frmWMB101_Chart.FunblnUpdateChartWMB101(Not blnCommErr)

                ElseIf toMsgError = 12 Or toMsgError = 13 Or toMsgError = 14 Or toMsgError = 15 Then
                    blnCommErr = frmWUC401_Chart.FunblnUpdateChartWUC401(Not blnCommErr)

                End If

            End If


            ' In grid monitoring each failed cycle adds one to both the error count and the
            ' transmission count, and both text boxes show the new totals.
            If (gintOnLineStatus And (EnumOnLineStatus.olMonitoracaoGrid)) = EnumOnLineStatus.olMonitoracaoGrid Then
                ' Essa parte deverá ser feita apenas se o modo online for Monitoração Grid
                gtypMonitTxError.intTotalError += 1
                frmmonitoracao.txtErros.Text = CStr(gtypMonitTxError.intTotalError)
                gtypMonitTxError.intTotalTx += 1
                frmmonitoracao.txtTx.Text = CStr(gtypMonitTxError.intTotalTx)
            End If

        End If

    End Sub
#End Region
#End Region
#Region "Animacao"
    ''' <summary>
    ''' Updates the widgets on each open user screen. A screen is processed when its TelasDef row
    ''' has Run = -1 (DAO's True) and its form "Tela_&lt;Indice&gt;" is open. For each enabled
    ''' TelaControleDef row of that screen, it reads the value at Modbus address Var1 and applies it
    ''' to the widget named by Tipo and Instancia. Every exception is swallowed by the outer Catch,
    ''' and the Finally block closes the recordsets.
    ''' </summary>
    Private Function funBln_ScreenAnimation()
        Dim intNumRegs As Integer = 0, toMsgError As Integer, Nome_equipamento As String = ""
        Dim ScreenForm As Form
        Dim strCmd As String
        Dim dbRecord As DAO.Recordset
        Dim dbConfig As DAO.Recordset

        Dim sngDadoLido As Single
        Dim Sys_Monit As GraphicsServer.GSNet.Widgets.VBWidgetWin
        Dim classeObjeto As String
        Dim ObjetoMonit As Object
        Call Sub_GetIDandNomeEqui(toMsgError, Nome_equipamento)

        Try
            ' The SQL is built by string concatenation, so Indice, Var1 and the equipment name are
            ' inserted into it as they are stored.
            strCmd = "SELECT * FROM TelasDef WHERE Run = -1 ;"

            ' abre recordset
            Try
                dbRecord = gdbTrab.OpenRecordset(strCmd, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Catch ex As Exception

            End Try

            ' checka se eof
            If dbRecord.EOF Then
                dbRecord.Close()
                dbRecord = Nothing
            Else
                Do While Not dbRecord.EOF

                    If MGE_CheckIsFormOpened("Tela_" & dbRecord.Fields("Indice").Value) Then
                        strCmd = "SELECT * FROM TelaControleDef WHERE IndiceTela = " & dbRecord.Fields("Indice").Value & " AND Habilitado = -1 ;"
                        dbConfig = gdbTrab.OpenRecordset(strCmd, DAO.RecordsetTypeEnum.dbOpenDynaset)


                        If Not IsNothing(MGE_GetFormOpened("Tela_" & dbRecord.Fields("Indice").Value)) Then
                            ScreenForm = MGE_GetFormOpened("Tela_" & dbRecord.Fields("Indice").Value)
                        End If


                        If Not dbConfig.EOF Then
                            Do While Not dbConfig.EOF()


                                strCmd = "SELECT * FROM [" & Nome_equipamento & "_Modbus] WHERE [Modbus_End] = " & dbConfig.Fields("Var1").Value & ";"

                                ' Reads the current value of this control's register from the
                                ' equipment's "<name>_Modbus" table in Trab.mdb.
                                sngDadoLido = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "[Modbus_End]")


                                ' A -1 returned by the lookup is shown as 0, so a missing value
                                ' leaves the widget at zero.
                                If sngDadoLido = -1 Then
                                    sngDadoLido = 0
                                End If


                                ' Every screen form is expected to host its widgets in a control
                                ' named VBWidgetWin1, searched for recursively through its child
                                ' controls.
                                Sys_Monit = ScreenForm.Controls.Find("VBWidgetWin1", True)(0)

                                ' ObjetoMonit starts as Nothing and CType leaves it Nothing, so it
                                ' becomes non-null only when the DeviceList search below finds a
                                ' device.
                                ObjetoMonit = Nothing

                                classeObjeto = ""

                                ' Tipo picks the device-name prefix: 1 gives "Meter_S_", 2
                                ' "Meter_I_", 3 "Termo_", 4 "Gauge_V_" and 5 "Stop_". For example,
                                ' Tipo 4 with Instancia 3 looks for device "Gauge_V_3".
                                If dbConfig.Fields("Tipo").Value = 1 Then
                                    classeObjeto = "Meter_S_"
                                    ObjetoMonit = CType(ObjetoMonit, GraphicsServer.GSNet.Widgets.Meter)

                                ElseIf dbConfig.Fields("Tipo").Value = 2 Then
                                    classeObjeto = "Meter_I_"
                                    ObjetoMonit = CType(ObjetoMonit, GraphicsServer.GSNet.Widgets.Meter)

                                ElseIf dbConfig.Fields("Tipo").Value = 3 Then
                                    classeObjeto = "Termo_"
                                    ObjetoMonit = CType(ObjetoMonit, GraphicsServer.GSNet.Widgets.Thermometer)

                                ElseIf dbConfig.Fields("Tipo").Value = 4 Then
                                    classeObjeto = "Gauge_V_"
                                    ObjetoMonit = CType(ObjetoMonit, GraphicsServer.GSNet.Widgets.Gauge)
                                ElseIf dbConfig.Fields("Tipo").Value = 5 Then
                                    classeObjeto = "Stop_"
                                    ObjetoMonit = CType(ObjetoMonit, GraphicsServer.GSNet.Widgets.StopLight)
                                End If


                                Try
                                    For Each item As Object In CType(Sys_Monit.Widget.DeviceList, ArrayList)

                                        ' Under Option Compare Text this name match ignores case.
                                        ' The devicename property is resolved late-bound, because
                                        ' item is typed As Object.
                                        If item.devicename = classeObjeto & dbConfig.Fields("Instancia").Value Then
                                            ObjetoMonit = item
                                            Exit For
                                        End If

                                    Next
                                Catch ex As Exception

                                End Try

                                ' If no device matched the name, this control row is skipped and
                                ' the loop moves on.
                                If Not IsNothing(ObjetoMonit) Then

                                    ' Meters set the first needle to the value. Thermometers set
                                    ' their own value. Gauges set both needles to the same value.
                                    ' Every type except the stop light also takes its scale limits
                                    ' from the row's Max and Min.
                                    If dbConfig.Fields("Tipo").Value = 1 Or dbConfig.Fields("Tipo").Value = 2 Then

                                        CType(ObjetoMonit.NeedleList.Item(0), GraphicsServer.GSNet.Widgets.NeedleBase).Value = sngDadoLido

                                        ObjetoMonit.ScaleValueMax = dbConfig.Fields("Max").Value
                                        ObjetoMonit.ScaleValueMin = dbConfig.Fields("Min").Value

                                    ElseIf dbConfig.Fields("Tipo").Value = 3 Then
                                        ObjetoMonit.value = sngDadoLido
                                        ObjetoMonit.ScaleValueMax = dbConfig.Fields("Max").Value
                                        ObjetoMonit.ScaleValueMin = dbConfig.Fields("Min").Value

                                    ElseIf dbConfig.Fields("Tipo").Value = 4 Then
                                        Dim Agulha1 As GraphicsServer.GSNet.Widgets.NeedleBase
                                        Dim Agulha2 As GraphicsServer.GSNet.Widgets.NeedleBase
                                        Agulha1 = ObjetoMonit.NeedleList.Item(0)
                                        Agulha2 = ObjetoMonit.NeedleList.Item(1)

                                        Agulha1.Value = sngDadoLido
                                        Agulha2.Value = sngDadoLido
                                        ObjetoMonit.ScaleValueMax = dbConfig.Fields("Max").Value
                                        ObjetoMonit.ScaleValueMin = dbConfig.Fields("Min").Value

                                    ElseIf dbConfig.Fields("Tipo").Value = 5 Then
                                        Dim Farol As GraphicsServer.GSNet.Widgets.Bulb
                                        Farol = ObjetoMonit.BulbList(0)

                                        ' The stop light's first bulb is lit for any nonzero
                                        ' reading and off for zero.
                                        If sngDadoLido <> 0 Then
                                            Farol.IsActive = True
                                        Else
                                            Farol.IsActive = False
                                        End If


                                    End If

                                End If

                                dbConfig.MoveNext()
                                ' The screen is repainted after each control row, so widgets
                                ' update one by one as their values arrive.
                                ScreenForm.Refresh()

                            Loop
                        End If

                        dbConfig.Close()
                        dbConfig = Nothing

                    End If

                    dbRecord.MoveNext()
                Loop
            End If

        Catch ex As Exception

        Finally
            If Not IsNothing(dbConfig) Then dbConfig.Close()
            If Not IsNothing(dbRecord) Then dbRecord.Close()
        End Try

    End Function
#End Region
    Private Sub WskWirebus_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the trend history database and copies Date_Time into FromOADate for every record of
    ''' WMB101_grafico, walking in IndexTotal order. Each record needs its own Edit/Update pair, or
    ''' DAO would not save the change.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim dbdata As DAO.Database
        Dim dbRecord As DAO.Recordset
        Dim strCmd
        dbdata = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        strCmd = "SELECT * FROM WMB101_grafico ORDER BY IndexTotal ASC;"
        dbRecord = dbdata.OpenRecordset(strCmd, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not dbRecord.EOF Then

            Do Until dbRecord.EOF
                dbRecord.Edit()

                dbRecord.Fields("FromOADate").Value = dbRecord.Fields("Date_Time").Value

                dbRecord.Update()
                dbRecord.MoveNext()
            Loop
            dbRecord.MoveLast()
        End If
        dbRecord.Close()
        dbdata.Close()

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MnuGateway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuGateway.Click
        frmWGE701.Show()
    End Sub

    Private Sub _tbToolBar_Gateway_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tbToolBar_Gateway.Click
        frmWGE701.Show()
    End Sub
#Region "WED701"
    ''' <summary>
    ''' A failed status read stores result 2. Success leaves e.Result unset, which
    ''' RunWorkerCompleted treats as 0.
    ''' </summary>
    Private Sub bgwThread_Comm_Status_WED701_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_Status_WED701.DoWork
        Dim intNumRegs As Integer = 0

        bgwThread_Comm_Status_WED701.ReportProgress(0)
        If Not FunBln_WED701_MonitStatus() Then
            intNumRegs = 2
            e.Result = intNumRegs
        End If
        bgwThread_Comm_Status_WED701.ReportProgress(1)
    End Sub

    Private Sub bgwThread_Comm_Status_WED701_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_Status_WED701.ProgressChanged
        If e.ProgressPercentage = 1 Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the WED701 LEDs only in stand-alone alarm monitoring, and only on the forms that
    ''' are open. Result 2, the code the status worker sets on failure, matches the empty Case 2, so
    ''' a failed status read shows no message.
    ''' </summary>
    Private Sub bgwThread_Comm_Status_WED701_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_Status_WED701.RunWorkerCompleted
        Dim toMsgError As Integer
        Dim Nome_equipamento As String = ""
        Call Sub_GetIDandNomeEqui(toMsgError, Nome_equipamento)
        If e.Result = 0 Then


            'Mode Stand Alone
            If (gintOnLineStatus And (EnumOnLineStatus.olMonitAlarmePar)) = EnumOnLineStatus.olMonitAlarmePar Then
                If MGE_CheckIsFormOpened("frmWED701_MonitoraStatus") Then frmWED701_MonitoraStatus.WED701_AtualizaLeds()

                If MGE_CheckIsFormOpened("frmWED701_Comm") Then frmWED701_Comm.WED701_AtualizaLeds()

            End If


        Else ' Comunicação NOK
            Select Case e.Result
                Case 1 ' Retorno por endereco Invalido de Registrador (rx3)
                    Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), CStr(2))
                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
                    ' Retorno por Ponto

                Case 2


            End Select

        End If

    End Sub

    Private Sub bgwThread_Comm_Upload_WED701_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_Upload_WED701.DoWork
        Dim intNumRegs As Integer = 0

        bgwThread_Comm_Upload_WED701.ReportProgress(0)

        ' Result 0 is stored only when the upload fails. The completion handler below is empty, so
        ' the result is never read.
        If Not FunBlnWED701GetUploadFile() Then
            e.Result = intNumRegs
        End If

        bgwThread_Comm_Upload_WED701.ReportProgress(1)


    End Sub

    ''' <summary>
    ''' Here progress values go to the progress bar and the status-bar panel instead of the Rx/Tx
    ''' lights, so the bar sees only 0 and 1 from this worker.
    ''' </summary>
    Private Sub bgwThread_Comm_Upload_WED701_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_Upload_WED701.ProgressChanged
        Call sub_UpdatePrgBar(e.ProgressPercentage, False)
        sbStatusBar_Panel3.Value = e.ProgressPercentage
    End Sub

    Private Sub bgwThread_Comm_Upload_WED701_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_Upload_WED701.RunWorkerCompleted

    End Sub

#End Region
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        'Salva Configuração
        cmdFileSave()

    End Sub

    Private Sub ToolStripTextBox1_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripTextBox1_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmWMT305_RegressaoLinear.Show()
    End Sub

    Private Sub mnuConversorConfiguracao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConversorConfiguracao.Click
        Dim blnIsConfigOpened As Boolean = False

        ' Bit 1 of gintOnLineStatus marks the online state. The converter configuration may be
        ' opened only while offline.
        If (gintOnLineStatus And 1) <> 0 Then
            MsgBox("Para continuar é necessário ir para o estado OFFLINE!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' blnIsConfigOpened is set by the call. When it reports an open configuration, the wait
        ' cursor is cleared and no form opens.
        Call Sub_VerificarSeConfigAberta(blnIsConfigOpened)

        If blnIsConfigOpened Then
            Application.UseWaitCursor = False
            Exit Sub
        End If

        ' Adjusts the menu and toolbar state for this menu item before the converter configuration
        ' form is shown.
        Call sub_AjustaMenuToolBar(Me.mnuConversorConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

        frmConversorConfiguracao.Show()

    End Sub
End Class
