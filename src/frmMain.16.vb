' Turns background communication results into screen updates for the main form. Each worker's
' progress toggles the Rx/Tx status-bar lights, and its completion handler reads the equipment
' type from Sub_GetIDandNomeEqui and the bit flags in gintOnLineStatus to decide which monitoring,
' alarm, chart or calibration windows to refresh. A Result of 0 takes the success path; 1 and 2
' take the error path. The screen-animation routine reads screen and control definitions from the
' working database and moves widget needles, values and lamps to the current Modbus values. Menu
' and toolbar handlers open related windows or rewrite history rows.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Private Enumeradores"
    ''' <summary>
    ''' Kinds of database change a flstTabFieldList entry can request; values are explicit and start
    ''' at 1, so a zeroed TypeOfChange matches no member.
    ''' </summary>
    Public Enum fenmChangesTypes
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

#End Region

#Region "Private Structures"

    '-> Alterações no BD
    Public Structure flstTabFieldList
        ''' <summary>
        ''' One requested schema or value change: the table and field it targets, the column type
        ''' and size, the kind of change, an optional index and the equipment it applies to.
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
#End Region

#Region "ToolBar_MonitorAlarm"
    ''' <summary>
    ''' A progress value of 1 lights Tx and darkens Rx; any other value, such as 0, does the
    ''' reverse. The same pair is passed to the WMB101 configuration window only when that window is
    ''' open.
    ''' </summary>
    Private Sub bgwThread_Comm_03_WMP511_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_03_WMP511.ProgressChanged
        If e.ProgressPercentage = 1 Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
            '->Leds Comm para o form configuracao
            If MGE_CheckIsFormOpened("frmWMB101_Config") Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(False, True)
            End If
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
            '->Leds Comm para o form configuracao
            If MGE_CheckIsFormOpened("frmWMB101_Config") Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(True, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the worker ends. A Result of 0 takes the success branch, where
    ''' each flag bit is tested on its own, so several windows can refresh in one pass. blnOK is
    ''' overwritten by every later update, so its final value reflects only the last window
    ''' refreshed.
    ''' </summary>
    Private Sub bgwThread_Comm_03_WMP511_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_03_WMP511.RunWorkerCompleted
        Dim blnOK As Boolean
        Dim intTipoEQUI As Integer
        Dim strEquiName As String

        blnOK = False
        intTipoEQUI = 0
        strEquiName = ""
        Call Sub_GetIDandNomeEqui(intTipoEQUI, strEquiName)

        '->Verificar Status
        If e.Result = 0 Then
            blnOK = True
            '->Caso OK
            '==============================================================================================================
            '->Status "my_right_arrow.ico"
            If (gintOnLineStatus And 2) = 2 Then
                ' Bit 2 marks the monitoring window as active; its grid is refreshed from the
                ' latest exchange.
                blnOK = frmmonitoracao.Funbln_AtualizaCamposDataGrid()
            End If
            '==============================================================================================================
            '->Status "my_alarme.ICO"
            If (gintOnLineStatus And 32) = 32 Then
                ' Type 12 and the three WUC401 variants report alarms through the WUC401 status
                ' window. Every other type uses the general alarm window.
                If intTipoEQUI = 12 Or intTipoEQUI = eConfigTipoEquipamento.WUC401_10Canais_Triac Or intTipoEQUI = eConfigTipoEquipamento.WUC401_6Canais_Rele Or intTipoEQUI = eConfigTipoEquipamento.WUC401_10Canais_Rele Then
                    blnOK = frmWUC401_MonitoraStatus.funblnWUC401_UpdateStatusALarm
                Else
                    blnOK = frmMonit_Alarmes.funblnUpdateStatusALarm()
                End If
            End If
            '==============================================================================================================
            '->Grafico Online
            If (gintOnLineStatus And 4) = 4 Then
                ' Each chart receives Not(blnOK), so the outcome of the earlier updates decides
                ' the flag. For example, if the alarm refresh just returned True, the chart is
                ' called with False; with no earlier update, blnOK is still True from the success
                ' branch, so the chart gets False.
                If intTipoEQUI = 1 Or _
                   intTipoEQUI = 5 Or _
                   intTipoEQUI = 6 Then
                    blnOK = frmVBChart.FunblnUpdateChartWUI211(Not (blnOK))
                ElseIf intTipoEQUI = 4 Then
                    blnOK = frmVBChartWMP511.FunblnUpdateChartWMP511(Not (blnOK))
                ElseIf intTipoEQUI = 2 Or intTipoEQUI = 26 Then
                    blnOK = frmVBChart.FunblnUpdateChartWUI211(Not (blnOK))
                ElseIf intTipoEQUI = eConfigTipoEquipamento.WMB101_4Ent_2Out Then
                    blnOK = frmWMB101_Chart.FunblnUpdateChartWMB101(Not (blnOK))
                ElseIf intTipoEQUI = 12 Or intTipoEQUI = eConfigTipoEquipamento.WUC401_10Canais_Triac Or intTipoEQUI = eConfigTipoEquipamento.WUC401_6Canais_Rele Or intTipoEQUI = eConfigTipoEquipamento.WUC401_10Canais_Rele Then
                    blnOK = frmWUC401_Chart.FunblnUpdateChartWUC401(Not (blnOK))
                End If
            End If
            '==============================================================================================================
            '->Status "my_eco.ICO"
            If (gintOnLineStatus And 16) = 16 Then
                ' Bit 16 refreshes the WMP511 form only when the connected equipment is type 4;
                ' other types ignore the flag.
                If intTipoEQUI = 4 Then
                    blnOK = frmWMP511.funBlnUpdateFormWMP511
                End If
            End If


            '->Calibração
            '==============================================================================================================
            If (gintOnLineStatus And 64) = 64 Then
                ' Types 2 and 26 use their own calibration window. The WUC401 test is an inclusive
                ' numeric range from 12 up to WUC401_10Canais_Rele, so any type value inside it
                ' goes to the WUC401 calibration window.
                If intTipoEQUI = 2 Or intTipoEQUI = 26 Then
                    blnOK = frmWUC711Calibration.funBlnUpdateCanais
                ElseIf intTipoEQUI >= 12 And intTipoEQUI <= eConfigTipoEquipamento.WUC401_10Canais_Rele Then
                    blnOK = frmWUC401_Calibracao.funBlnUpdateRegCalib()
                Else
                    blnOK = frmGeneralCalibration.funBlnUpdateCanais()
                End If
            End If

            ' For WMB101 equipment the alarm status is refreshed on every successful exchange,
            ' whatever the flags say. Any exception is printed to the debug output and swallowed,
            ' so the handler still finishes.
            If intTipoEQUI = eConfigTipoEquipamento.WMB101_4Ent_2Out Then
                Try
                    blnOK = funblnUpdateStatusALarm()
                Catch ex As Exception
                    Call Debug.Print(ex.Message)
                End Try
            End If
        Else
            blnOK = False
            ' Result 1 shows a localized error (string index plus the gintLanguage offset) and
            ' changes the status-bar text. Result 2, a timeout, does nothing here; any other
            ' nonzero value also falls through silently.
            Select Case e.Result
                Case 1
                    '-> Impossível acesso ao arquivo...
                    Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), 2)
                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
                Case 2
                    '-> Timeout
            End Select
            '->Caso ERRO
            '==============================================================================================================
            '->Grafico Online
            If (gintOnLineStatus And 4) = 4 Then
                ' On the error path blnOK has just been set to False, so every chart is called
                ' with Not(False) = True.
                If intTipoEQUI = 1 Or _
                   intTipoEQUI = 5 Or _
                   intTipoEQUI = 6 Then
                    blnOK = frmVBChart.FunblnUpdateChartWUI211(Not (blnOK))
                ElseIf intTipoEQUI = 4 Then
                    blnOK = frmVBChartWMP511.FunblnUpdateChartWMP511(Not (blnOK))
                ElseIf intTipoEQUI = 2 Or intTipoEQUI = 26 Then
                    blnOK = frmVBChart.FunblnUpdateChartWUI211(Not (blnOK))
                ElseIf intTipoEQUI = eConfigTipoEquipamento.WMB101_4Ent_2Out Then
                    blnOK = frmWMB101_Chart.FunblnUpdateChartWMB101(Not (blnOK))
                ElseIf intTipoEQUI = 12 Or intTipoEQUI = eConfigTipoEquipamento.WUC401_10Canais_Triac Or intTipoEQUI = eConfigTipoEquipamento.WUC401_6Canais_Rele Or intTipoEQUI = eConfigTipoEquipamento.WUC401_10Canais_Rele Then
                    blnOK = frmWUC401_Chart.FunblnUpdateChartWUC401(Not (blnOK))
                End If
            End If
            '==============================================================================================================
            '->Monitoracao
            If (gintOnLineStatus And 2) = 2 Then
                ' A failed exchange is counted both as an error and as a transmission. For
                ' example, totals of 3 errors and 10 Tx become 4 and 11, and both text boxes show
                ' the new totals.
                gtypMonitTxError.intTotalError = gtypMonitTxError.intTotalError + 1
                frmmonitoracao.txtErros.Text = CStr(gtypMonitTxError.intTotalError)
                '->Incrementar o TX
                gtypMonitTxError.intTotalTx = gtypMonitTxError.intTotalTx + 1
                frmmonitoracao.txtTx.Text = CStr(gtypMonitTxError.intTotalTx)
            End If
        End If
    End Sub
#End Region

#Region "Animacao"
    ''' <summary>
    ''' Refreshes every synoptic screen marked to run that is currently open. For each enabled
    ''' control it reads the value at the control's Modbus address from the &lt;equipment
    ''' name&gt;_Modbus table. It then finds the matching widget by device name and sets its
    ''' needles, value, scale or lamp.
    ''' </summary>
    Private Function funBln_ScreenAnimation()
        Dim intTipoEQUI As Integer, intPLCMax As Integer, intPLCMin As Integer
        Dim strEquiName As String, strSQLQuery, nvdrsTrOut As DAO.Recordset, sngdr As Single
        Dim x, strColName As String
        Dim strSql As String
        Dim rsTelasDef As DAO.Recordset
        Dim objForm As System.Windows.Forms.Form
        Dim WidgetContainer As Object
        Dim VBWidgetWin As GraphicsServer.GSNet.Widgets.VBWidgetWin
        Dim gtest, control, myControl As String
        Dim tmpWidget As Object
        Dim idEquip As Short = 0
        Dim structAux As typlstRegHREAD
        Dim pValueUpDown As Single

        intTipoEQUI = 0
        strEquiName = ""
        '->Tipo do Equip
        Call Sub_GetIDandNomeEqui(intTipoEQUI, strEquiName)
        Dim rstTelaControle As DAO.Recordset
        Dim nome As String = ""

        Try
            '-> Carrega as animações mínimas
            strSql = "SELECT * FROM TelasDef WHERE Run = -1 ;"
            Try
                rsTelasDef = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Catch ex As Exception

            End Try

            If Not (rsTelasDef.EOF) Then
                While Not (rsTelasDef.EOF)

                    '--- Get the form or acquire it
                    If MGE_CheckIsFormOpened("Tela_" & rsTelasDef.Fields("Indice").Value) Then
                        strSql = "SELECT * FROM TelaControleDef WHERE IndiceTela = " & rsTelasDef.Fields("Indice").Value & " AND Habilitado = -1 ;"
                        rstTelaControle = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                        If Not IsNothing(MGE_GetFormOpened("Tela_" & rsTelasDef.Fields("Indice").Value)) Then
                            objForm = MGE_GetFormOpened("Tela_" & rsTelasDef.Fields("Indice").Value)
                        End If

                        If Not rstTelaControle.EOF Then
                            '-- Refresh da Tela
                            While Not (rstTelaControle.EOF)
                                '->Recuperar Valor
                                strSql = "SELECT * FROM [" & strEquiName & "_Modbus] WHERE [Modbus_End] = " & rstTelaControle.Fields("Var1").Value & ";"
                                sngdr = MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSql, "[Modbus_End]")
                                ' A lookup result of -1 is shown as 0 on the widget.
                                If sngdr = -1 Then sngdr = 0

                                ' Find searches all nested children and returns an array; the
                                ' first match is taken as the widget window.
                                WidgetContainer = objForm.Controls.Find("VBWidgetWin1", True)
                                VBWidgetWin = WidgetContainer(0)

                                tmpWidget = Nothing
                                nome = ""
                                ' Tipo picks the device-name prefix: 1 flow meter, 2 current
                                ' meter, 3 thermometer, 4 gauge, 5 stop light. The DirectCast of
                                ' Nothing leaves tmpWidget Nothing until a device matches.
                                If rstTelaControle.Fields("Tipo").Value = 1 Then ' Medidor Vazão
                                    nome = "Meter_S_"
                                    tmpWidget = DirectCast(tmpWidget, GraphicsServer.GSNet.Widgets.Meter)
                                ElseIf rstTelaControle.Fields("Tipo").Value = 2 Then ' Medidor Corrente
                                    nome = "Meter_I_"
                                    tmpWidget = DirectCast(tmpWidget, GraphicsServer.GSNet.Widgets.Meter)
                                ElseIf rstTelaControle.Fields("Tipo").Value = 3 Then
                                    nome = "Termo_"
                                    tmpWidget = DirectCast(tmpWidget, GraphicsServer.GSNet.Widgets.Thermometer)
                                ElseIf rstTelaControle.Fields("Tipo").Value = 4 Then
                                    nome = "Gauge_V_"
                                    tmpWidget = DirectCast(tmpWidget, GraphicsServer.GSNet.Widgets.Gauge)
                                ElseIf rstTelaControle.Fields("Tipo").Value = 5 Then
                                    nome = "Stop_"
                                    tmpWidget = DirectCast(tmpWidget, GraphicsServer.GSNet.Widgets.StopLight)
                                End If

                                Try
                                    ' Devices are matched by prefix plus Instancia. For example,
                                    ' Tipo 3 with Instancia 2 looks for "Termo_2". Any late-bound
                                    ' error during the scan is ignored and leaves tmpWidget
                                    ' Nothing.
                                    For Each MCB As Object In VBWidgetWin.Widget.DeviceList
                                        If MCB.devicename = nome & rstTelaControle.Fields("Instancia").Value Then
                                            tmpWidget = MCB

                                            Exit For
                                        End If
                                    Next
                                Catch exception As Exception

                                End Try

                                ' A control with no matching widget is skipped, but the cursor
                                ' still advances below.
                                If Not IsNothing(tmpWidget) Then
                                    ' Meters carry a single needle at index 0. The scale limits
                                    ' are rewritten on every pass from the control's Max and Min
                                    ' columns.
                                    If rstTelaControle.Fields("Tipo").Value = 1 Or rstTelaControle.Fields("Tipo").Value = 2 Then
                                        Dim widgetPtr As GraphicsServer.GSNet.Widgets.NeedleBase = tmpWidget.NeedleList.Item(0)
                                        widgetPtr.Value = sngdr

                                        tmpWidget.ScaleValueMax = rstTelaControle.Fields("Max").Value
                                        tmpWidget.ScaleValueMin = rstTelaControle.Fields("Min").Value

                                    ElseIf rstTelaControle.Fields("Tipo").Value = 3 Then
                                        tmpWidget.Value = sngdr
                                        tmpWidget.ScaleValueMax = rstTelaControle.Fields("Max").Value
                                        tmpWidget.ScaleValueMin = rstTelaControle.Fields("Min").Value
                                    ElseIf rstTelaControle.Fields("Tipo").Value = 4 Then
                                        ' A gauge has two needles, and both are set to the same
                                        ' value.
                                        Dim widgetPtr As GraphicsServer.GSNet.Widgets.NeedleBase = tmpWidget.NeedleList.Item(0)
                                        Dim widgetPtr2 As GraphicsServer.GSNet.Widgets.NeedleBase = tmpWidget.NeedleList.Item(1)
                                        widgetPtr.Value = sngdr
                                        widgetPtr2.Value = sngdr

                                        tmpWidget.ScaleValueMax = rstTelaControle.Fields("Max").Value
                                        tmpWidget.ScaleValueMin = rstTelaControle.Fields("Min").Value
                                    ElseIf rstTelaControle.Fields("Tipo").Value = 5 Then
                                        Dim widgetPtr As GraphicsServer.GSNet.Widgets.Bulb = tmpWidget.BulbList(0)

                                        ' The stop-light bulb is lit for any nonzero value and
                                        ' dark only for exactly 0.
                                        If (sngdr = 0) Then
                                            widgetPtr.IsActive = False
                                        Else
                                            widgetPtr.IsActive = True
                                        End If
                                    End If
                                End If

                                ' The form is repainted after each control, not once per screen.
                                rstTelaControle.MoveNext()
                                objForm.Refresh()
                            End While
                        End If
                        ' Each recordset is set to Nothing after closing, so the Finally block
                        ' does not close it a second time.
                        rstTelaControle.Close()
                        rstTelaControle = Nothing
                    End If

                    rsTelasDef.MoveNext()
                End While

            End If
            rsTelasDef.Close()
            rsTelasDef = Nothing
        Catch ex As Exception
            Dim strAux As String = ""
        Finally
            ' Covers exits through an exception, closing whichever recordsets are still held.
            If Not IsNothing(rstTelaControle) Then rstTelaControle.Close()
            If Not IsNothing(rsTelasDef) Then rsTelasDef.Close()
        End Try
    End Function
#End Region

#Region "ToolBar_MonitorComm"
#Region "Historicos"
    Private Sub WskWirebus_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Opens the trend history database and copies Date_Time into FromOADate for every
    ''' WMB101_grafico row, walking the rows in IndexTotal order.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim rstOut As DAO.Recordset
        Dim db As DAO.Database
        Dim strSQLQuery As Object

        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        strSQLQuery = "SELECT * FROM WMB101_grafico " & _
                  "ORDER BY IndexTotal ASC;"

        Dim tempDate As Date

        rstOut = db.OpenRecordset(strSQLQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)


        If Not rstOut.EOF Then
            Do Until rstOut.EOF
                rstOut.Edit()
                rstOut.Fields("FromOADate").Value = rstOut.Fields("Date_Time").Value

                ' Update(1, False) performs a regular update without forcing over changes made by
                ' others.
                rstOut.Update(1, False)
                rstOut.MoveNext()
            Loop
            rstOut.MoveLast()
        End If
        rstOut.Close()
        db.Close()
    End Sub
#End Region

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The gateway menu item and the gateway toolbar button both open the same WGE701 window.
    ''' </summary>
    Private Sub MnuGateway_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGateway.Click
        frmWGE701.Show()
    End Sub

    Private Sub _tbToolBar_Gateway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbToolBar_Gateway.Click
        frmWGE701.Show()
    End Sub

    ''' <summary>
    ''' Reports progress 0 before the status read and 1 after it, so the lights swap around the
    ''' exchange. Result is set to 2 only on failure. On success it stays unset, and the late-bound
    ''' test in the completion handler treats that as equal to 0.
    ''' </summary>
    Private Sub bgwThread_Comm_Status_WED701_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_Status_WED701.DoWork
        Dim blnOK As Boolean
        Dim bytGCBits As Integer

        bgwThread_Comm_Status_WED701.ReportProgress(0)

        bytGCBits = 0
        blnOK = FunBln_WED701_MonitStatus()

        If Not blnOK Then
            bytGCBits = 2
            e.Result = bytGCBits
        End If

        bgwThread_Comm_Status_WED701.ReportProgress(1)

    End Sub

    ''' <summary>
    ''' Same light logic as the WMP511 worker: progress 1 means the exchange finished.
    ''' </summary>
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
    ''' On success, bit 32 refreshes the LEDs of whichever WED701 status or communication windows
    ''' are open; closed windows are skipped.
    ''' </summary>
    Private Sub bgwThread_Comm_Status_WED701_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_Status_WED701.RunWorkerCompleted
        Dim blnOK As Boolean
        Dim intTipoEQUI As Integer
        Dim strEquiName As String

        blnOK = False
        intTipoEQUI = 0
        strEquiName = ""
        Call Sub_GetIDandNomeEqui(intTipoEQUI, strEquiName)

        '->Verificar Status
        If e.Result = 0 Then
            blnOK = True
            '==============================================================================================================
            '->Comunicacao

            If (gintOnLineStatus And 32) = 32 Then
                If MGE_CheckIsFormOpened("frmWED701_MonitoraStatus") Then
                    frmWED701_MonitoraStatus.WED701_AtualizaLeds()
                End If
                If MGE_CheckIsFormOpened("frmWED701_Comm") Then
                    frmWED701_Comm.WED701_AtualizaLeds()
                End If
            End If

        Else
            blnOK = False
            ' Result 2 is the only failure value the WED701 status worker sets, so here the error
            ' path always reaches the silent timeout case.
            Select Case e.Result
                Case 1
                    '-> Impossível acesso ao arquivo...
                    Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), 2)
                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
                Case 2
                    '-> Timeout
            End Select

        End If
    End Sub


#Region "8_4_1_Upload_Download"
    ''' <summary>
    ''' Frames the upload between progress 0 and 1. On failure Result receives bytPCcounter, which
    ''' is still 0 at that point.
    ''' </summary>
    Private Sub bgwThread_Comm_Upload_WED701_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_Upload_WED701.DoWork
        Dim blnOK As Boolean
        Dim bytPCcounter As Integer

        '->Iniciando a passagem
        bgwThread_Comm_Upload_WED701.ReportProgress(0)
        bytPCcounter = 0
        blnOK = FunBlnWED701GetUploadFile()

        If Not blnOK Then
            e.Result = bytPCcounter
        End If
        bgwThread_Comm_Upload_WED701.ReportProgress(1)
    End Sub

    ''' <summary>
    ''' The reported percentage drives both the form's progress bar and the status-bar panel; with
    ''' this worker they only ever see 0 and 1.
    ''' </summary>
    Private Sub bgwThread_Comm_Upload_WED701_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_Upload_WED701.ProgressChanged
        Call sub_UpdatePrgBar(e.ProgressPercentage, False)
        sbStatusBar_Panel3.Value = e.ProgressPercentage
    End Sub

    Private Sub bgwThread_Comm_Upload_WED701_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_Upload_WED701.RunWorkerCompleted
    End Sub
#End Region

    ''' <summary>
    ''' Delegates to cmdFileSave.
    ''' </summary>
    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        cmdFileSave()
    End Sub

    Private Sub ToolStripTextBox1_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripTextBox1_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the WMT305 linear-regression window.
        frmWMT305_RegressaoLinear.Show()
    End Sub

#End Region

#Region "ConversorConfiguracao"

    ''' <summary>
    ''' Bit 1 of gintOnLineStatus marks online operation. While it is set, the converter cannot open
    ''' and the user is asked to go offline first.
    ''' </summary>
    Private Sub mnuConversorConfiguracao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConversorConfiguracao.Click
        Dim blnOK As Boolean

        If (gintOnLineStatus And 1) <> 0 Then
            MsgBox("Para continuar é necessário ir para o estado OFFLINE!", MsgBoxStyle.Exclamation + _
                    MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        blnOK = False

        '->Informar que as configuracoes
        Call Sub_VerificarSeConfigAberta(blnOK)
        '->Verificar se Usuario confirmou abertura da janela
        If blnOK Then
            Application.UseWaitCursor = False
            Exit Sub
        End If

        ' The menu and toolbar state is adjusted before the converter window is shown.
        Call sub_AjustaMenuToolBar(mnuConversorConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        frmConversorConfiguracao.Show()
    End Sub

#End Region

End Class
