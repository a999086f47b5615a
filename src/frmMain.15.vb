' Finishes each communication cycle run on background workers. The completion handler first looks
' up the frame type and equipment table name of the last received frame. On a zero result it sends
' the new data to the monitoring, alarm, chart, calibration and configuration forms, chosen by
' bits of the global gintOnLineStatus mask or by which forms are open, and reads single values
' from Trab.mdb by mnemonic. On a non-zero result it shows an error for code 1, still refreshes
' the chart and bumps the gtypMonitTxError counters. The WMP511 DoWork handler runs the Modbus
' table update between two progress reports and puts its reply code in e.Result.
Option Compare Text

Imports Microsoft.VisualBasic.VBMath 'necess valores no formato VB
Imports Microsoft.Win32 '- Registry
Imports System.String
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "bgwThread_Comm_03"

    '-----------------------------------------------------------------------------------
    ' Metodo: bgwThread_Comm_03_RunWorkerCompleted
    ' Funcao: Este metodo eh chamado, quando o thread bkgworker termina as tarefas
    Private Sub bgwThread_Comm_03_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_03.RunWorkerCompleted

        ' Starts False. Every update call below overwrites it, so at any point it holds the result
        ' of the last call that ran, or True if no call has run since the success test.
        Dim blnCommOK As Boolean = False
        Dim intTypeReceivedFrame As Integer = 0
        ' Filled by Sub_GetIDandNomeEqui together with the frame type. Every query below uses it
        ' as a table prefix: a name N gives the tables [N_Modbus] and [N_Config].
        Dim strTableName As String = ""
        Dim blnRet As Boolean

        'descobre o ID do ultimo frame recebido e o nome do equipamento
        Call Sub_GetIDandNomeEqui(intTypeReceivedFrame, strTableName)

        ' e.Result is an Object and is compared with 0 by late binding. Only an exact zero takes
        ' this success path. Any other code, including 1 and 2, goes to the Else branch.
        If e.Result = 0 Then
            blnCommOK = True

            ' Each gintOnLineStatus bit is tested on its own, so several blocks can run in one
            ' pass. For example, a mask of 6 runs both this block (bit 2) and the chart block (bit
            ' 4), and the chart then receives the negation of this call's result.
            If (gintOnLineStatus And 2) = 2 Then
                'Atualiza controles da tela de Monitoracao
                blnCommOK = frmMonitoracao.Funbln_AtualizaCamposDataGrid()
            End If


            ' Bit 256 refreshes the WUC401 meter form whatever the frame type.
            If (gintOnLineStatus And 256) = 256 Then
                'Atualiza controles da tela de Monitoracao
                blnCommOK = frmWUC401_MonitPot.FunBlnWUC401_Meter()
            End If

            ' Bit 32 sends alarm status to the form that matches the frame type. Type 27 has its
            ' own empty branch, so it updates nothing here and does not reach the Else. Any type
            ' not listed, including 0, goes to the generic frmMonit_Alarmes.
            If (gintOnLineStatus And 32) = 32 Then

                'Atualiza status alarmes        
                If intTypeReceivedFrame = 12 Or intTypeReceivedFrame = 13 Or intTypeReceivedFrame = 14 Or intTypeReceivedFrame = 15 Then 'Tela de Monitoracao de Status do TOT Medidor
                    blnCommOK = frmWUC401_MonitoraStatus.funblnWUC401_UpdateStatusALarm()
                ElseIf intTypeReceivedFrame = 22 Or intTypeReceivedFrame = 40 Then   'Tela de Monitoracao de Status do TOT PID
                    blnCommOK = frmWUI101_MonitoraStatus.funblnUpdateStatusALarm()
                ElseIf intTypeReceivedFrame = 27 Then 'recepetor
                ElseIf intTypeReceivedFrame = 24 Or intTypeReceivedFrame = 25 Then 'Tela de Monitoracao de Status do TOT Medidor
                    blnCommOK = frmWUC211_MonitoraStatus.funblnUpdateStatusALarm()
                ElseIf intTypeReceivedFrame = 30 Then  '0030
                    blnCommOK = frmWCC201_MonitoraStatus.funblnUpdateStatusALarm()
                ElseIf intTypeReceivedFrame = 31 Then  '0031
                    blnCommOK = frmWTC211_MonitoraStatus.funblnUpdateStatusALarm()
                Else
                    blnCommOK = frmMonit_Alarmes.funblnUpdateStatusALarm()
                End If
            End If

            ' Bit 4 refreshes the chart form that matches the frame type, passing Not blnCommOK.
            ' If an earlier block just returned True, the chart gets False, and if none ran, it
            ' gets False from the initial True. Types 27 and any unlisted type leave every chart
            ' untouched.
            If (gintOnLineStatus And 4) = 4 Then

                'Atualiza GRAFICO
                If intTypeReceivedFrame = 1 Or intTypeReceivedFrame = 5 Or intTypeReceivedFrame = 6 Then '0001 e 0005 e 0006
                    blnCommOK = frmWUI211_Chart.FunblnUpdateChartWUI211(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 4 Then  '0004
                    blnCommOK = frmVBChartWMP511.FunblnUpdateChartWMP511(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 2 Then '0002
                    blnCommOK = frmWUC711_Chart.FunblnUpdateChartWUC711(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 26 Then  '0026
                    blnCommOK = frmWUC712_Chart.FunblnUpdateChartWUC712(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 11 Then  '0011
                    blnCommOK = frmWMB101_Chart.FunblnUpdateChartWMB101(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 12 Or intTypeReceivedFrame = 13 Or intTypeReceivedFrame = 14 Or intTypeReceivedFrame = 15 Then  '12 13 14 15
                    blnCommOK = frmWUC401_Chart.FunblnUpdateChartWUC401(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 19 Or intTypeReceivedFrame = 34 Then  '0019 e 34
                    blnCommOK = frmWBT306_Chart.FunblnUpdateChartWBT306(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 22 Or intTypeReceivedFrame = 40 Then  '0022, 40
                    blnCommOK = frmWUI101_Chart.FunblnUpdateChartWUI101(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 27 Then 'recepetor
                ElseIf intTypeReceivedFrame = 30 Then  '0030
                    blnCommOK = frmWCC201_Chart.FunblnUpdateChartWCC201(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 31 Then  '0031
                    blnCommOK = frmWTC211_Chart.FunblnUpdateChartWTC211(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 24 Or intTypeReceivedFrame = 25 Then  '0024, 0025
                    blnCommOK = frmWUC211_Chart.FunblnUpdateChartWUC211(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 36 Or intTypeReceivedFrame = 37 Or intTypeReceivedFrame = 38 Or intTypeReceivedFrame = 39 Or intTypeReceivedFrame = 41 Or intTypeReceivedFrame = 42 Then '36,37,38,39,41,42
                    blnCommOK = frmWMT305_Chart.FunblnUpdateChartWMT305(Not blnCommOK)
                End If
            End If


            ' Bit 16 has an effect only for frame type 4. For every other type this block does
            ' nothing.
            If (gintOnLineStatus And 16) = 16 Then
                If intTypeReceivedFrame = 4 Then ' 0004

                    blnCommOK = frmWMP511.funBlnUpdateFormWMP511
                End If

            End If

            ' Bit 64 picks the calibration form. Types 2 and 26 go to frmWUC711Calibration, and
            ' the range 12 to 15 goes to frmWUC401_Calibracao. Every other type, including 27 and
            ' 0, falls to frmGeneralCalibration.
            If (gintOnLineStatus And 64) = 64 Then

                If intTypeReceivedFrame = 2 Or intTypeReceivedFrame = 26 Then

                    blnCommOK = frmWUC711Calibration.funBlnUpdateCanais
                ElseIf intTypeReceivedFrame >= 12 And intTypeReceivedFrame <= 15 Then

                    blnCommOK = frmWUC401_Calibracao.funBlnUpdateRegCalib
                Else

                    blnCommOK = frmGeneralCalibration.funBlnUpdateCanais
                End If

            End If

            ' Not gated by gintOnLineStatus: frame type 11 refreshes the Mod_WMB101 alarm status
            ' on every successful cycle.
            If intTypeReceivedFrame = 11 Then
                blnCommOK = Mod_WMB101.funblnUpdateStatusALarm()
            End If

            ' From here to the end of this If/ElseIf chain, the forms are chosen only by frame
            ' type and by MGE_CheckIsFormOpened on the form name. The gintOnLineStatus bits play
            ' no part.
            If intTypeReceivedFrame = 19 Or intTypeReceivedFrame = 34 Then 'WBT306

                If MGE_CheckIsFormOpened("frmWBT306_MonitoraStatus") Then
                    blnCommOK = frmWBT306_MonitoraStatus.funblnUpdateStatusALarm()
                End If

                If MGE_CheckIsFormOpened("frmWBT306_Config") Then
                    ' VB's And does not short-circuit, so both the alarm update and the timer
                    ' update run even when the first returns False. blnCommOK gets their combined
                    ' result.
                    blnCommOK = frmWBT306_Config.funblnUpdateStatusALarm And frmWBT306_Config.funblnUpdateStatusTimer

                Else

                End If

                If MGE_CheckIsFormOpened("frmWBT306_Chart") Then
                    blnCommOK = frmWBT306_Chart.funblnUpdateStatusTimer

                Else

                End If

                ' With the WBT306 calibration form open, ten mnemonics are read one at a time from
                ' the Modbus table, and each is written to its own textbox. Each lookup is
                ' independent, so one missing value does not stop the rest.
                If MGE_CheckIsFormOpened("frmWBT306_Calibracao") Then
                    Dim strSQL As String
                    Dim sngRet As Single


                    ' Each query selects the row of the equipment's Modbus table whose Mnemonico
                    ' column equals the given code. MDBFunSng_GetValueFromConfig turns it into a
                    ' Single.
                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'CCOR' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    ' -1 is the not-found result of the lookup. A value stored as exactly -1 is
                    ' treated the same way and leaves the textbox with its previous text.
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txtCalReg40007.Text = CStr(sngRet)
                    Else

                    End If

                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'CM' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txtCalReg40002.Text = CStr(sngRet)
                        ' CM is shown in two places on the calibration form: the register box and
                        ' the target-value box.
                        frmWBT306_Calibracao.txtMetaValue.Text = CStr(sngRet)
                    Else

                    End If

                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'CXSV' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txtCalReg40003XS.Text = CStr(sngRet)
                    Else

                    End If
                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'CRSV' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txtCalReg40004RS.Text = CStr(sngRet)
                    Else

                    End If
                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'MXS' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txtMetaXS.Text = CStr(sngRet)
                    Else

                    End If
                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'DA1' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txtCanal1DA1.Text = CStr(sngRet)
                    Else

                    End If
                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'DA4' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txtCanal4DA1.Text = CStr(sngRet)
                    Else

                    End If
                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'FILD' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txtFiltroDefa.Text = CStr(sngRet)
                    Else

                    End If
                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'ERRD' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txtErroDefa.Text = CStr(sngRet)
                    Else

                    End If
                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'DA2' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Calibracao.txt_DA2.Text = CStr(sngRet)
                    Else

                    End If
                End If
                ' The WBT306 config form reads CXSV and CRSV separately. They are read again even
                ' when the calibration form has just read them in the same pass.
                If MGE_CheckIsFormOpened("frmWBT306_Config") Then
                    Dim strSQL As String
                    Dim sngRet As Single

                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'CXSV' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Config.txtCalReg40003XS.Text = CStr(sngRet)
                    Else

                    End If
                    strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'CRSV' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                    If sngRet <> -1 Then
                        frmWBT306_Config.txtCalReg40004RS.Text = CStr(sngRet)
                    Else

                    End If
                End If
            ElseIf intTypeReceivedFrame = 36 Or intTypeReceivedFrame = 37 Or intTypeReceivedFrame = 38 Or intTypeReceivedFrame = 39 Or intTypeReceivedFrame = 41 Or intTypeReceivedFrame = 42 Then  '0036,0037,0038,39,41,42
                ' These three hold the DEFA, ATEN and BRIX readings for the calibration form
                ' further down. Each stays 0 if its lookup returns -1, so that form then shows "0"
                ' for it.
                Dim sngMonitDEFA As Single = 0.0
                Dim sngMonitATEN As Single = 0.0
                Dim sngMonitBRIX As Single = 0.0

                If MGE_CheckIsFormOpened("frmWMT305_MonitoraStatus") Then
                    blnCommOK = frmWMT305_MonitoraStatus.funblnUpdateStatusALarm()
                End If

                ' The config form is checked twice. The first check always refreshes alarm status,
                ' and the second adds the data-logger reads only for some frame types.
                If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                    blnCommOK = frmWMT305_Config.funblnUpdateStatusALarm()
                End If

                If MGE_CheckIsFormOpened("frmWMT305_Config") Then

                    ' For frame types 38, 39, 41 and 42, four config-form reads run in this order.
                    ' Each overwrites blnCommOK, so only the result of func_UpdateStatusSimRet is
                    ' kept.
                    If intTypeReceivedFrame = 38 Or intTypeReceivedFrame = 39 Or intTypeReceivedFrame = 41 Or intTypeReceivedFrame = 42 Then  'DATA LOGGER (52)

                        blnCommOK = frmWMT305_Config.funblnUpdateDataLogger()
                        blnCommOK = frmWMT305_Config.func_LerDataHora()
                        blnCommOK = frmWMT305_Config.func_LerQtdePacotesDataLogger()
                        blnCommOK = frmWMT305_Config.func_UpdateStatusSimRet()


                    End If
                End If

                'txtMonitor_DEF_RF1
                Dim strSQL As String
                Dim sngRet As Single
                ' intVal holds single bits pulled from the ALIN value below. It is reset to 0
                ' before each use.
                Dim intVal As Integer = 0

                strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'DEFA' ;"
                sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                If sngRet <> -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtMonitor_DEF_RF1.Text = CStr(sngRet)
                        frmWMT305_Config.txtMonitor_DEF_RF2.Text = CStr(sngRet)
                    End If
                    sngMonitDEFA = sngRet
                Else

                End If
                intVal = 0
                ' SRF chooses the curve label for all four curve textboxes: 0 shows "RF1" and 1
                ' shows "RF2". Any other value, including a fractional one, matches neither test
                ' and leaves the labels as they were.
                strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'SRF' ;" 'ENDERECO 46 (RF1, RF2)
                sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                If sngRet <> -1 Then
                    If sngRet = 0 Then
                        frmWMT305_Config.txtMonitCurva_DEFA_RF1.Text = "RF1"
                        frmWMT305_Config.txtMonitCurva_DEFA_RF2.Text = "RF1"
                        frmWMT305_Config.txtMonitCurva_ATEN_RF1.Text = "RF1"
                        frmWMT305_Config.txtMonitCurva_ATEN_RF2.Text = "RF1"

                    ElseIf sngRet = 1 Then
                        frmWMT305_Config.txtMonitCurva_DEFA_RF1.Text = "RF2"
                        frmWMT305_Config.txtMonitCurva_DEFA_RF2.Text = "RF2"

                        frmWMT305_Config.txtMonitCurva_ATEN_RF1.Text = "RF2"
                        frmWMT305_Config.txtMonitCurva_ATEN_RF2.Text = "RF2"

                    End If
                Else

                End If

                intVal = 0
                ' ALIN comes from the _Config table, not the _Modbus table used for the other
                ' mnemonics in this block.
                strSQL = "SELECT * FROM [" & strTableName & "_Config] WHERE Mnemonico = 'ALIN' ;"
                sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                If sngRet <> -1 Then
                    ' Bit 2 of ALIN picks which bit decides the signal label. When bit 2 is clear,
                    ' bit 4 is used, otherwise bit 8; the chosen bit clear gives "ATEN" and set
                    ' gives "DEFA". Example: ALIN 6 has bit 2 set, then 6 And 8 is 0, so "ATEN".
                    ' ALIN 4 has bit 2 clear, then 4 And 4 is 4, giving 1 and so "DEFA". CLng
                    ' rounds a fractional Single to the nearest whole number first, with halves
                    ' going to even.
                    intVal = CLng(sngRet) And 2
                    intVal = intVal / 2
                    If intVal = 0 Then
                        intVal = CLng(sngRet) And 4
                        intVal = intVal / 4
                        'RF1
                        If intVal = 0 Then
                            frmWMT305_Config.txtMonitSinal_DEFA_RF1.Text = "ATEN"
                            frmWMT305_Config.txtMonitSinal_DEFA_RF2.Text = "ATEN"
                            frmWMT305_Config.txtMonitSinal_ATEN_RF1.Text = "ATEN"
                            frmWMT305_Config.txtMonitSinal_ATEN_RF2.Text = "ATEN"
                        Else
                            frmWMT305_Config.txtMonitSinal_DEFA_RF1.Text = "DEFA"
                            frmWMT305_Config.txtMonitSinal_DEFA_RF2.Text = "DEFA"

                            frmWMT305_Config.txtMonitSinal_ATEN_RF1.Text = "DEFA"
                            frmWMT305_Config.txtMonitSinal_ATEN_RF2.Text = "DEFA"
                        End If
                    Else
                        ' The division by 8, as by 2 and 4 above, turns the masked bit into
                        ' exactly 0 or 1 before it is stored in the Integer.
                        intVal = CLng(sngRet) And 8
                        intVal = intVal / 8
                        'RF2
                        If intVal = 0 Then
                            frmWMT305_Config.txtMonitSinal_DEFA_RF1.Text = "ATEN"
                            frmWMT305_Config.txtMonitSinal_DEFA_RF2.Text = "ATEN"

                            frmWMT305_Config.txtMonitSinal_ATEN_RF1.Text = "ATEN"
                            frmWMT305_Config.txtMonitSinal_ATEN_RF2.Text = "ATEN"
                        Else
                            frmWMT305_Config.txtMonitSinal_DEFA_RF1.Text = "DEFA"
                            frmWMT305_Config.txtMonitSinal_DEFA_RF2.Text = "DEFA"

                            frmWMT305_Config.txtMonitSinal_ATEN_RF1.Text = "DEFA"
                            frmWMT305_Config.txtMonitSinal_ATEN_RF2.Text = "DEFA"
                        End If
                    End If

                Else

                End If

                ' ATEN is shown on both RF columns of the config form and kept for the calibration
                ' form, in the same way as DEFA.
                strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'ATEN' ;"
                sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                If sngRet <> -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtMonitor_ATEN_RF1.Text = CStr(sngRet)
                        frmWMT305_Config.txtMonitor_ATEN_RF2.Text = CStr(sngRet)
                    End If
                    sngMonitATEN = sngRet
                Else

                End If


                strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'BRIX' ;"
                sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                If sngRet <> -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtDEF_BRIX_RF1.Text = CStr(sngRet)
                        frmWMT305_Config.txtDEF_BRIX_RF2.Text = CStr(sngRet)

                        frmWMT305_Config.txtATEN_BRIX_RF1.Text = CStr(sngRet)
                        frmWMT305_Config.txtATEN_BRIX_RF2.Text = CStr(sngRet)

                    End If
                    ' sngMonitBRIX is kept whether or not frmWMT305_Config is open, like DEFA
                    ' and ATEN.
                    sngMonitBRIX = sngRet
                Else

                End If


                ' TAMO, MVCOMP and CRPL are only shown on the config form, and only while it is
                ' open. Nothing else in this handler keeps them.
                strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'TAMO' ;"
                sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                If sngRet <> -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtTempAmb_DEF_RF1.Text = CStr(sngRet)
                        frmWMT305_Config.txtTempAmb_DEF_RF2.Text = CStr(sngRet)

                        frmWMT305_Config.txtTempAmb_ATEN_RF1.Text = CStr(sngRet)
                        frmWMT305_Config.txtTempAmb_ATEN_RF2.Text = CStr(sngRet)
                    End If
                Else

                End If

                strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'MVCOMP' ;"
                sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                If sngRet <> -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtDEF_Comp_RF1.Text = CStr(sngRet)
                        frmWMT305_Config.txtDEF_Comp_RF2.Text = CStr(sngRet)

                        frmWMT305_Config.txtATEN_Comp_RF1.Text = CStr(sngRet)
                        frmWMT305_Config.txtATEN_Comp_RF2.Text = CStr(sngRet)


                    End If
                Else

                End If

                strSQL = "SELECT * FROM [" & strTableName & "_Modbus] WHERE Mnemonico = 'CRPL' ;" 'leitura
                sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") '
                If sngRet <> -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtTempProxLavagem.Text = CStr(sngRet)
                    End If

                Else

                End If

                ' The calibration form gets the three values gathered above. DEFA and ATEN each
                ' fill two boxes, and each shows 0 when its lookup failed.
                If MGE_CheckIsFormOpened("frmWMT305_Calibracao") Then
                    frmWMT305_Calibracao.txtCalDEFASAGEM.Text = sngMonitDEFA.ToString
                    frmWMT305_Calibracao.txtCalATENUACAO.Text = sngMonitATEN.ToString

                    frmWMT305_Calibracao.txtBrixMonitTempManual.Text = sngMonitBRIX.ToString
                    frmWMT305_Calibracao.txtDEFMonitTempManual.Text = sngMonitDEFA.ToString
                    frmWMT305_Calibracao.txtATENMonitTempManual.Text = sngMonitATEN.ToString


                End If

                ' The data-log form's temperature compensation is refreshed only for the same four
                ' data-logger frame types used for the config form.
                If MGE_CheckIsFormOpened("frmWMT305_DataLog") Then

                    If intTypeReceivedFrame = 38 Or intTypeReceivedFrame = 39 Or intTypeReceivedFrame = 41 Or intTypeReceivedFrame = 42 Then
                        blnCommOK = frmWMT305_DataLog.funblnUpdateTempCompOnline()
                    End If


                End If

            ElseIf intTypeReceivedFrame = 22 Or intTypeReceivedFrame = 40 Then  '0022 e 40
                If MGE_CheckIsFormOpened("frmWUI101_MonitoraStatus") Then
                    blnCommOK = frmWUI101_MonitoraStatus.funblnUpdateStatusALarm()
                End If
                ' And here does not short-circuit either, so MGE_CheckIsFormOpened runs even for
                ' frame type 22. The config update itself happens only for type 40 with the form
                ' open.
                If intTypeReceivedFrame = 40 And MGE_CheckIsFormOpened("frmWUI101_Config") Then
                    blnCommOK = frmWUI101_Config.funblnUpdateTotMonitTOT()
                End If

            ElseIf intTypeReceivedFrame = 27 Then 'recepetor
            ElseIf intTypeReceivedFrame = 30 Then  '0030
                ' For type 30, the monitoring and config forms are each refreshed if open. When
                ' both are open, blnCommOK keeps the config form's result.
                If MGE_CheckIsFormOpened("frmWCC201_MonitoraStatus") Then
                    blnCommOK = frmWCC201_MonitoraStatus.funblnUpdateStatusALarm()
                End If
                If MGE_CheckIsFormOpened("frmWCC201_Config") Then
                    blnCommOK = frmWCC201_Config.funblnUpdateStatusALarm()
                End If

            ElseIf intTypeReceivedFrame = 31 Then  '0031

                ' Type 31 refreshes only the WTC211 status form in this chain.
                If MGE_CheckIsFormOpened("frmWTC211_MonitoraStatus") Then
                    blnCommOK = frmWTC211_MonitoraStatus.funblnUpdateStatusALarm()
                End If

            ElseIf intTypeReceivedFrame = 24 Or intTypeReceivedFrame = 25 Then 'Tela de Monitoracao de Status do TOT Medidor
                ' Types 24 and 25 refresh only the WUC211 status form in this chain.
                If MGE_CheckIsFormOpened("frmWUC211_MonitoraStatus") Then
                    blnCommOK = frmWUC211_MonitoraStatus.funblnUpdateStatusALarm()
                End If

            End If


            ' On success only the transmission count grows, and its textbox is refreshed right
            ' away.
            If (gintOnLineStatus And 2) = 2 Then
                'Atualiza controles da tela de Monitoracao
                gtypMonitTxError.intTotalTx += 1
                frmMonitoracao.txtTx.Text = CStr(gtypMonitTxError.intTotalTx)
            End If

            ' The screen animation advances only after a successful cycle. The failure branch does
            ' not call it.
            blnRet = funBln_ScreenAnimation()
        Else
            ' Failure path: blnCommOK is forced to False, so every chart below is passed True.
            blnCommOK = False

            ' Only code 1 shows an error message and changes the status-bar text. Code 2 and any
            ' other non-zero value do nothing in this Select, and all of them go on to the chart
            ' and counter updates.
            Select Case e.Result
                Case 1 'Erro na comm, desliga help, grafico
                    ' Texts are fetched by a base index plus gintLanguage, so the same index
                    ' offset picks the same message in each language.
                    Mod_General.Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), 2)

                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)

                Case 2 'Erro de comm. continua tela on line

            End Select

            '' continua tela online

            If (gintOnLineStatus And 4) = 4 Then
                'Atualiza GRAFICO
                If intTypeReceivedFrame = 1 Or intTypeReceivedFrame = 5 Or intTypeReceivedFrame = 6 Then '0001 e 0005 e 0006
                    ' In this branch blnCommOK is always False, so every chart receives True.
                    blnCommOK = frmWUI211_Chart.FunblnUpdateChartWUI211(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 4 Then  '0004
                    blnCommOK = frmVBChartWMP511.FunblnUpdateChartWMP511(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 2 Then '0002
                    blnCommOK = frmWUC711_Chart.FunblnUpdateChartWUC711(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 26 Then  '0026
                    blnCommOK = frmWUC712_Chart.FunblnUpdateChartWUC712(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 11 Then  '0011
                    blnCommOK = frmWMB101_Chart.FunblnUpdateChartWMB101(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 12 Or intTypeReceivedFrame = 13 Or intTypeReceivedFrame = 14 Or intTypeReceivedFrame = 15 Then  '12 13 14 15
                    blnCommOK = frmWUC401_Chart.FunblnUpdateChartWUC401(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 19 Or intTypeReceivedFrame = 34 Then  '0019 e 34
                    blnCommOK = frmWBT306_Chart.FunblnUpdateChartWBT306(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 22 Or intTypeReceivedFrame = 40 Then  '0022
                    blnCommOK = frmWUI101_Chart.FunblnUpdateChartWUI101(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 27 Then 'recepetor
                ElseIf intTypeReceivedFrame = 30 Then  '0030
                    blnCommOK = frmWCC201_Chart.FunblnUpdateChartWCC201(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 31 Then  '0031
                    blnCommOK = frmWTC211_Chart.FunblnUpdateChartWTC211(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 24 Or intTypeReceivedFrame = 25 Then  '0024, 0025
                    blnCommOK = frmWUC211_Chart.FunblnUpdateChartWUC211(Not blnCommOK)
                ElseIf intTypeReceivedFrame = 36 Or intTypeReceivedFrame = 37 Or intTypeReceivedFrame = 38 Or intTypeReceivedFrame = 39 Or intTypeReceivedFrame = 41 Or intTypeReceivedFrame = 42 Then '36,37,38,39,41,42
                    blnCommOK = frmWMT305_Chart.FunblnUpdateChartWMT305(Not blnCommOK)
                End If
            End If

            ' A failure adds one to both counters. Example: after 10 completed cycles with 2
            ' failures and bit 2 set throughout, txtTx shows 10 and txtErros shows 2.
            If (gintOnLineStatus And 2) = 2 Then
                'Atualiza controles da tela de Monitoracao
                gtypMonitTxError.intTotalError += 1
                frmMonitoracao.txtErros.Text = CStr(gtypMonitTxError.intTotalError)
                gtypMonitTxError.intTotalTx += 1
                frmMonitoracao.txtTx.Text = CStr(gtypMonitTxError.intTotalTx)
            End If


        End If
    End Sub

    '-----------------------------------------------------------------------------------
    ' Metodo: bgwThread_Comm_03_WMP511_DoWork
    ' Funcao: Este metodo identifica a tabela a ser atualizada e chama funcao para 
    '         atualizar tabela WUC Modbus (nao ha) 
    '    Entrada: void
    '    Saida:   void
    Private Sub bgwThread_Comm_03_WMP511_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_03_WMP511.DoWork

        ' Set by the Modbus table update. Only a False result lets the reply code be passed on.
        Dim blnError As Boolean = False

        ' The reply code handed to the completion handler through e.Result. It keeps 0 unless the
        ' update call changes it.
        Dim intSndReply As Integer = 0 'retorno da operacao na comm, se houve erro

        'Atualiza bargraph
        bgwThread_Comm_03_WMP511.ReportProgress(0)

        ' Runs on the worker thread between ReportProgress(0) and ReportProgress(1).
        ' ReportProgress throws InvalidOperationException unless the worker's
        ' WorkerReportsProgress is True.
        blnError = FunBln_UpdateModbusTableWMP511(intSndReply)
        ' When the update reports an error, e.Result is never assigned and stays Nothing, so the
        ' worker's completion event gets no reply code.
        If blnError = False Then
            ' The code stored here is what a RunWorkerCompleted handler reads from e.Result. In
            ' the handler above, 0 means success and 1 and 2 are error codes.
            e.Result = intSndReply
        Else
        End If

        'Comm, terminada apaga Bargraph
        bgwThread_Comm_03_WMP511.ReportProgress(1)

    End Sub

#End Region


End Class
