' Handles the progress and completion events of the bgwThread_Comm_03 BackgroundWorker on the main
' form, turning the outcome of each communication cycle into screen updates. Progress reports
' switch the Rx/Tx status-bar lights, and the same change is copied to the WMB101 config form when
' it is open. On completion, the model code and table prefix set up by Sub_GetIDandNomeEqui choose
' which device forms are refreshed. Bits of the global gintOnLineStatus gate the monitoring,
' alarm, chart, WMP511 and calibration screens, and values are read by mnemonic from the Trab.mdb
' work database into whichever forms are open. A result of 0 takes the success path and exits
' early; any other result runs the error path, which refreshes the charts in error mode and
' increases the shared traffic and error counters shown on frmmonitoracao.
Option Compare Text

Imports MathNet.Numerics.Statistics
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ProgressPercentage is used as a flag, not as a percentage. Exactly 1 lights Tx and darkens
    ''' Rx, and every other value, 0 included, does the reverse. BackgroundWorker raises this event
    ''' on the thread that owns the form, so the status-bar images can be set directly.
    ''' </summary>
    Private Sub bgwThread_Comm_03_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_03.ProgressChanged
        If e.ProgressPercentage = 1 Then
            Me.sbarLbl_Rx.Image = My.Resources.CommLightOff1
            Me.sbarLbl_Tx.Image = My.Resources.CommLightOn1
            ' The WMB101 config form's LEDs are driven only while that form is open. The argument
            ' pair is (True, False) here and swapped in the Else branch, so it follows the
            ' status-bar lights.
            If Mod_General.MGE_CheckIsFormOpened("frmWMB101_Config") Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(True, False)
            End If
        Else
            Me.sbarLbl_Rx.Image = My.Resources.CommLightOn1
            Me.sbarLbl_Tx.Image = My.Resources.CommLightOff1
            If Mod_General.MGE_CheckIsFormOpened("frmWMB101_Config") Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(False, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every completion of the worker arrives here, and e.Result carries the cycle's status code.
    ''' Each refresh call overwrites blnIsValid in turn, so at any point it holds the result of the
    ''' last updater that ran. The chart updaters receive the negation of that value.
    ''' </summary>
    Private Sub bgwThread_Comm_03_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_03.RunWorkerCompleted
        Dim blnIsValid As Boolean = False
        Dim intModelProg As Integer = 0
        Dim Nome_Tabela As String = ""

        Dim strSQL As String 'Declaração de Variável
        Dim sngRet As Single 'Declaração de Variável 
        Dim sngBombStart As Single
        Dim strSQLPetro As String
        Dim sngVazaoM As Single
        Dim sngVazaoP As Single
        Dim sngVazaoV As Single

        ' intModelProg and Nome_Tabela are passed in here, and everything below reads them as the
        ' device model code and the prefix of the Trab.mdb table names. If the model code stays 0,
        ' no model-specific branch matches, so the only refreshes are the generic alarm form (bit
        ' 32) and the generic calibration form (bit 64).
        Call Sub_GetIDandNomeEqui(intModelProg, Nome_Tabela)

        'Fecha a Comm e Caso haja Erro gera a Msg de Erro no Campo (txtErro) e Também Muda a Cor (RED)
        If e.Result = 0 Then
            ' Success path. blnIsValid starts as True, so if no monitoring or alarm update runs
            ' first, the chart updaters below are called with False.
            blnIsValid = True
            If ((gintOnLineStatus And 2) = 2) Then 'Está Tela de  Monitoração  "Aberta"
                ' With bit 2 set, the grid update's result replaces the initial True, and a later
                ' bit 256 or bit 32 update replaces it again before the charts see it.
                blnIsValid = frmmonitoracao.Funbln_AtualizaCamposDataGrid
            End If
            If ((gintOnLineStatus And 256) = 256) Then 'Está Tela de  Monitoração POT  "Aberta"
                blnIsValid = frmWUC401_MonitPot.FunBlnWUC401_Meter
            End If
            ' Atualizar Leds
            If ((gintOnLineStatus And 32) = 32) Then
                ' Alarm and LED dispatch under bit 32. Codes 12–15 use the WUC401 form and 22 and
                ' 40 the WUI101 form. Code 27 takes an empty branch. Codes 24/25, 30 and 31 have
                ' their own forms, and any other code falls through to the generic
                ' frmMonit_Alarmes.
                If (intModelProg = 12 Or intModelProg = 13 Or intModelProg = 14 Or intModelProg = 15) Then
                    blnIsValid = frmWUC401_MonitoraStatus.funblnWUC401_UpdateStatusALarm
                ElseIf (intModelProg = 22 Or intModelProg = 40) Then 'WUI101
                    blnIsValid = frmWUI101_MonitoraStatus.funblnUpdateStatusALarm
                ElseIf (intModelProg = 27) Then     'WUI102
                Else
                    If (intModelProg = 24 Or intModelProg = 25) Then ' WUC211
                        blnIsValid = frmWUC211_MonitoraStatus.funblnUpdateStatusALarm
                    ElseIf (intModelProg = 30) Then ' WCC201
                        blnIsValid = frmWCC201_MonitoraStatus.funblnUpdateStatusALarm
                    ElseIf (intModelProg = 31) Then 'WTC211
                        blnIsValid = frmWTC211_MonitoraStatus.funblnUpdateStatusALarm
                    Else
                        blnIsValid = frmMonit_Alarmes.funblnUpdateStatusALarm
                    End If
                End If
            End If
            ' Fim das alterações
            If ((gintOnLineStatus And 4) = 4) Then
                '                                    Al. I    Al. II   RS232
                If (intModelProg = 1 Or intModelProg = 5 Or intModelProg = 6) Then 'Controlador de temperatura WUI211
                    ' Chart refresh under bit 4. Each chart updater gets Not blnIsValid, the
                    ' negation of whatever the preceding updates returned. For example, with bits
                    ' 2 and 4 set, a True from the monitoring grid makes the chart call receive
                    ' False. Model 27 and any code not listed leave every chart untouched.
                    blnIsValid = frmWUI211_Chart.FunblnUpdateChartWUI211(Not blnIsValid)
                ElseIf (intModelProg = 4) Then 'Controlador de temperatura WMP511
                    blnIsValid = frmVBChartWMP511.FunblnUpdateChartWMP511(Not blnIsValid)
                ElseIf (intModelProg = 2) Then
                    blnIsValid = frmWUC711_Chart.FunblnUpdateChartWUC711(Not blnIsValid)
                ElseIf (intModelProg = 26) Then
                    blnIsValid = frmWUC712_Chart.FunblnUpdateChartWUC712(Not blnIsValid)
                ElseIf (intModelProg = 11) Then
                    blnIsValid = frmWMB101_Chart.FunblnUpdateChartWMB101(Not blnIsValid)
                ElseIf (intModelProg = 12 Or intModelProg = 13 Or intModelProg = 14 Or intModelProg = 15) Then
                    blnIsValid = frmWUC401_Chart.FunblnUpdateChartWUC401(Not blnIsValid)
                ElseIf (intModelProg = 19 Or intModelProg = 34) Then 'Controlador de temperatura WBT306/
                    blnIsValid = frmWBT306_Chart.FunblnUpdateChartWBT306(Not blnIsValid)
                ElseIf (intModelProg = 22 Or intModelProg = 40) Then 'WUI101
                    blnIsValid = frmWUI101_Chart.FunblnUpdateChartWUI101(Not blnIsValid)
                Else
                    If (intModelProg = 27) Then 'WUI102
                    Else
                        If (intModelProg = 30) Then    'WCC201
                            blnIsValid = frmWCC201_Chart.FunblnUpdateChartWCC201(Not blnIsValid)
                        ElseIf (intModelProg = 31) Then    'WTC 211
                            blnIsValid = frmWTC211_Chart.FunblnUpdateChartWTC211(Not blnIsValid)
                        ElseIf (intModelProg = 24 Or intModelProg = 25) Then        'WUC211
                            blnIsValid = frmWUC211_Chart.FunblnUpdateChartWUC211(Not blnIsValid)
                        ElseIf (intModelProg = 36 Or intModelProg = 37 Or intModelProg = 38 Or intModelProg = 39 Or intModelProg = 41 Or intModelProg = 42) Then        'WMT305
                            blnIsValid = frmWMT305_Chart.FunblnUpdateChartWMT305(Not blnIsValid)
                        End If
                    End If
                End If
            End If

            If ((gintOnLineStatus And 16) = 16) Then
                If (intModelProg = 4) Then
                    ' The WMP511 form is refreshed under bit 16 only for model 4, so other models
                    ' ignore this bit.
                    blnIsValid = frmWMP511.funBlnUpdateFormWMP511
                End If
            End If

            If ((gintOnLineStatus And 64) = 64) Then
                ' Calibration dispatch under bit 64. The 12..15 range test covers the same set as
                ' the Or-list used for WUC401 elsewhere. Any code that is neither 2/26 nor in
                ' 12..15 goes to the generic calibration form.
                If (intModelProg = 2 Or intModelProg = 26) Then
                    blnIsValid = frmWUC711Calibration.funBlnUpdateCanais
                ElseIf (intModelProg >= 12 And intModelProg <= 15) Then
                    blnIsValid = frmWUC401_Calibracao.funBlnUpdateRegCalib
                Else
                    blnIsValid = frmGeneralCalibration.funBlnUpdateCanais
                End If
            End If

            ' Estado dos bits do WMB 101
            If intModelProg = 11 Then
                ' For model 11 the WMB101 alarm bits are refreshed on every successful cycle,
                ' regardless of gintOnLineStatus and of which forms are open.
                blnIsValid = Mod_WMB101.funblnUpdateStatusALarm()
            End If

            ' WBT306 block for codes 19 and 34. Each sub-form is refreshed only if
            ' MGE_CheckIsFormOpened reports it open. For the config form, VB's And does not
            ' short-circuit, so both the alarm update and the timer update run even when the first
            ' returns False.
            If (intModelProg = 19 Or intModelProg = 34) Then

                '***** WBT306 *****
                ' Estado dos bits do WBT 306 (Alarmes-Monitoração)
                If MGE_CheckIsFormOpened("frmWBT306_MonitoraStatus") Then blnIsValid = frmWBT306_MonitoraStatus.funblnUpdateStatusALarm

                ' Estado dos bits do WBT 306 (Alarmes-Configuração) e Lê os Timers
                If MGE_CheckIsFormOpened("frmWBT306_Config") Then blnIsValid = frmWBT306_Config.funblnUpdateStatusALarm() And frmWBT306_Config.funblnUpdateStatusTimer

                ' Estado dos bits do WBT 306 (Alarmes-Gráfico)
                If MGE_CheckIsFormOpened("frmWBT306_Chart") Then blnIsValid = frmWBT306_Chart.funblnUpdateStatusTimer

                ' WBT306 (Calibração)
                If MGE_CheckIsFormOpened("frmWBT306_Calibracao") Then

                    '***** Leitura dos Registradores SENSOR 1 - Registrador (40007 = CCOR)  DADO DA CALIBRAÇÃO SENSOR 1 - 50 Ohm *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'CCOR' ;"
                    ' Calibration fields are read from the [prefix_Modbus] table by mnemonic. For
                    ' example, a prefix of ABC gives SELECT * FROM [ABC_Modbus] WHERE Mnemonico =
                    ' 'CCOR'. A result of -1 is treated as "no value": every field below is
                    ' written only when the read differs from -1, so a failed read leaves the
                    ' previous text in place. A stored value of -1 cannot be told apart from a
                    ' failed read.
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    ' The Single is converted implicitly to the text box's string, so it is
                    ' formatted using the current culture.
                    If Not sngRet = -1 Then frmWBT306_Calibracao.txtCalReg40007.Text = sngRet

                    '***** Leitura dos Registradores SENSOR 1 - Registrador (40002 = CM)  DADO DA CALIBRAÇÃO SENSOR 1 - 100 Ohm *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'CM' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then
                        ' The CM value feeds two fields, the register box and the target-value
                        ' box.
                        frmWBT306_Calibracao.txtCalReg40002.Text = sngRet
                        frmWBT306_Calibracao.txtMetaValue.Text = sngRet
                    End If

                    '***** Leitura dos Registradores Temperatura Ambiente (40003 = CXSV)  VAIOR XS - Com Seg decim *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'CXSV' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then frmWBT306_Calibracao.txtCalReg40003XS.Text = sngRet


                    '***** Leitura dos Registradores Temperatura Ambiente (40004 = CRS)   VAIOR RS - Measurement  *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'CRSV' ;"
                    ' The lookup uses the mnemonic CRSV, the same string the config-form block
                    ' below queries.
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then frmWBT306_Calibracao.txtCalReg40004RS.Text = sngRet


                    '***** Leitura dos Registradores Temperatura Ambiente (40011 = MXS)   VAIOR XS - Sem Seg decimal *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'MXS' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then frmWBT306_Calibracao.txtMetaXS.Text = sngRet

                    '***** Leitura dos Registradores Temperatura Ambiente (40010 = DA1)   VAIOR RS - Sem Seg decimal *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'DA1' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then frmWBT306_Calibracao.txtCanal1DA1.Text = sngRet


                    '***** Leitura dos Registradores Temperatura Ambiente (40012 = DA4)   VAIOR RS - Sem Comp Dec *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'DA4' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then frmWBT306_Calibracao.txtCanal4DA1.Text = sngRet

                    '***** Leitura dos Registradores Filtro (30011 = FILD)   VAIOR Filtro Default = 1 Sem Comp Dec *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'FILD' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    ' FILD and ERRD are read from the same _Modbus table as the holding-register
                    ' values and go into the default filter and default error boxes.
                    If Not sngRet = -1 Then frmWBT306_Calibracao.txtFiltroDefa.Text = sngRet

                    '***** Leitura dos Registradores Error (30012 =  ERRD  VAIOR Error = 40000 Sem Comp Dec *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'ERRD' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then frmWBT306_Calibracao.txtErroDefa.Text = sngRet

                    '***** Leitura dos Registradores Temperatura Ambiente (40008 = DA2)   VAIOR RS - Measurement Comp Dec  *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'DA2' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then frmWBT306_Calibracao.txt_DA2.Text = sngRet

                End If

                'WBT306 Configuração
                If MGE_CheckIsFormOpened("frmWBT306_Config") Then

                    '***** Leitura dos Registradores Temperatura Ambiente (40003 = CXSV)  VAIOR XS - Com Seg decim *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'CXSV' ;"
                    ' The config form gets only CXSV and CRSV. These are re-read from the database
                    ' rather than copied from the calibration form, so either form can be open on
                    ' its own.
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then frmWBT306_Config.txtCalReg40003XS.Text = sngRet


                    '***** Leitura dos Registradores Temperatura Ambiente (40004 = CRS)   VAIOR RS - Measurement  *****
                    strSQL = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'CRSV' ;"
                    sngRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If Not sngRet = -1 Then frmWBT306_Config.txtCalReg40004RS.Text = sngRet

                End If
            End If  ' END lOOP WBT306 Tela DE Calibração

            ' WMT305 block for codes 36–39, 41 and 42. The three Single accumulators are reset to
            ' 0 on every pass, so the calibration form shows 0 for any of DEFA, ATEN or BRIX whose
            ' read returned -1 in this cycle.
            If intModelProg = 36 Or intModelProg = 37 Or intModelProg = 38 Or intModelProg = 39 Or intModelProg = 41 Or intModelProg = 42 Then
                sngVazaoM = 0
                sngVazaoP = 0
                sngVazaoV = 0
                ' Alarm status is refreshed on the monitoring and config forms when they are open.
                If MGE_CheckIsFormOpened("frmWMT305_MonitoraStatus") Then blnIsValid = frmWMT305_MonitoraStatus.funblnUpdateStatusALarm()
                If MGE_CheckIsFormOpened("frmWMT305_Config") Then blnIsValid = frmWMT305_Config.funblnUpdateStatusALarm()
                If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                    ' Only codes 38, 39, 41 and 42 also refresh the data logger, the device
                    ' date/time and the data-logger packet count, in that order. blnIsValid keeps
                    ' only the last of these results.
                    If (intModelProg = 38 Or intModelProg = 39 Or intModelProg = 41 Or intModelProg = 42) Then
                        blnIsValid = frmWMT305_Config.funblnUpdateDataLogger()
                        blnIsValid = frmWMT305_Config.func_LerDataHora()
                        blnIsValid = frmWMT305_Config.func_LerQtdePacotesDataLogger
                    End If
                End If

                'Leitura do registrador Defasagem padrão
                strSQLPetro = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'DEFA' ;"
                ' DEFA feeds both the RF1 and RF2 phase-shift monitor boxes. It is also kept in
                ' sngVazaoM for the calibration form whether or not the config form is open.
                sngBombStart = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLPetro, "Mnemonico")
                If Not sngBombStart = -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtMonitor_DEF_RF1.Text = sngBombStart
                        frmWMT305_Config.txtMonitor_DEF_RF2.Text = sngBombStart
                    End If
                    sngVazaoM = sngBombStart
                End If

                'Leitura do registrador Informa Curva
                strSQLPetro = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'SRF' ;"
                sngBombStart = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLPetro, "Mnemonico")
                If Not sngBombStart = -1 Then
                    ' SRF selects the curve label. A value of 0 writes RF1 and a value of 1 writes
                    ' RF2 into all four curve boxes. Any other value, and a -1 read, leaves the
                    ' boxes as they were.
                    If sngBombStart = 0 Then
                        frmWMT305_Config.txtMonitCurva_DEFA_RF1.Text = "RF1"
                        frmWMT305_Config.txtMonitCurva_DEFA_RF2.Text = "RF1"
                        frmWMT305_Config.txtMonitCurva_ATEN_RF1.Text = "RF1"
                        frmWMT305_Config.txtMonitCurva_ATEN_RF2.Text = "RF1"
                    ElseIf sngBombStart = 1 Then
                        frmWMT305_Config.txtMonitCurva_DEFA_RF1.Text = "RF2"
                        frmWMT305_Config.txtMonitCurva_DEFA_RF2.Text = "RF2"
                        frmWMT305_Config.txtMonitCurva_ATEN_RF1.Text = "RF2"
                        frmWMT305_Config.txtMonitCurva_ATEN_RF2.Text = "RF2"
                    End If
                End If

                'Leitura do registrador informa sinal
                strSQLPetro = "SELECT * FROM [" & Nome_Tabela & "_Config] WHERE Mnemonico = 'ALIN' ;"
                ' ALIN is the only value here read from the [prefix_Config] table instead of
                ' _Modbus.
                sngBombStart = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLPetro, "Mnemonico")
                If Not sngBombStart = -1 Then
                    ' And converts the Single to an integer, and each (v And n)/n = 0 test checks
                    ' that bit n is clear. Bit 2 decides which bit matters next: when bit 2 is
                    ' clear, bit 4 decides (set gives DEFA, clear gives ATEN); when bit 2 is set,
                    ' bit 8 decides the same way. For example, 4 gives DEFA, 6 gives ATEN (bit 2
                    ' set, bit 8 clear) and 10 gives DEFA. The chosen label goes into all four
                    ' signal boxes.
                    If (sngBombStart And 2) / 2 = 0 Then    'informa sinal = 0 Defasagem
                        If (sngBombStart And 4) / 4 = 0 Then    'informa sinal = 0 Atenuação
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
                    ElseIf (sngBombStart And 8) / 8 = 0 Then    'informa sinal = 1 Atenuação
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
                'Leitura do registrador Atenuação padrão
                strSQLPetro = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'ATEN' ;"
                ' ATEN follows the same pattern as DEFA: it fills both attenuation monitor boxes
                ' and is kept in sngVazaoP for the calibration form.
                sngBombStart = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLPetro, "Mnemonico")
                If Not sngBombStart = -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtMonitor_ATEN_RF1.Text = sngBombStart
                        frmWMT305_Config.txtMonitor_ATEN_RF2.Text = sngBombStart
                    End If
                    sngVazaoP = sngBombStart
                End If
                '-------- Forçar valor de BRIX para valor medido-----------
                'Leitura do registrador BRIX
                strSQLPetro = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'BRIX' ;"
                ' BRIX is copied to sngVazaoV outside the open-form check, like DEFA and
                ' ATEN.
                sngBombStart = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLPetro, "Mnemonico")
                ' BRIX is shown in all four BRIX boxes, for both RF1 and RF2, when the config form
                ' is open.
                If Not sngBombStart = -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtDEF_BRIX_RF1.Text = sngBombStart
                        frmWMT305_Config.txtDEF_BRIX_RF2.Text = sngBombStart
                        frmWMT305_Config.txtATEN_BRIX_RF1.Text = sngBombStart
                        frmWMT305_Config.txtATEN_BRIX_RF2.Text = sngBombStart
                    End If
                    sngVazaoV = sngBombStart
                End If

                'Leitura do registrador Temp Ambiente
                strSQLPetro = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'TAMO' ;"
                ' TAMO and MVCOMP each fill four boxes and CRPL fills one. All of them are written
                ' only when the config form is open and the read is not -1, and none of them feeds
                ' the calibration form.
                sngBombStart = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLPetro, "Mnemonico")
                If Not sngBombStart = -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtTempAmb_DEF_RF1.Text = sngBombStart
                        frmWMT305_Config.txtTempAmb_DEF_RF2.Text = sngBombStart
                        frmWMT305_Config.txtTempAmb_ATEN_RF1.Text = sngBombStart
                        frmWMT305_Config.txtTempAmb_ATEN_RF2.Text = sngBombStart
                    End If
                End If

                'Leitura do registrador Comp
                strSQLPetro = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'MVCOMP' ;"
                sngBombStart = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLPetro, "Mnemonico")
                If Not sngBombStart = -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtDEF_Comp_RF1.Text = sngBombStart
                        frmWMT305_Config.txtDEF_Comp_RF2.Text = sngBombStart
                        frmWMT305_Config.txtATEN_Comp_RF1.Text = sngBombStart
                        frmWMT305_Config.txtATEN_Comp_RF2.Text = sngBombStart
                    End If
                End If

                'Leitura do registrador CRPL
                strSQLPetro = "SELECT * FROM [" & Nome_Tabela & "_Modbus] WHERE Mnemonico = 'CRPL' ;"
                sngBombStart = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLPetro, "Mnemonico")
                If Not sngBombStart = -1 Then
                    If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                        frmWMT305_Config.txtTempProxLavagem.Text = sngBombStart
                    End If
                End If


                ' The calibration form shows the values gathered above: sngVazaoM in both
                ' phase-shift boxes, sngVazaoP in both attenuation boxes and sngVazaoV in the BRIX
                ' box. ToString formats them using the current culture, and a value that was not
                ' read appears as 0.
                If MGE_CheckIsFormOpened("frmWMT305_Calibracao") Then
                    frmWMT305_Calibracao.txtCalDEFASAGEM.Text = sngVazaoM.ToString()
                    frmWMT305_Calibracao.txtCalATENUACAO.Text = sngVazaoP.ToString()
                    frmWMT305_Calibracao.txtBrixMonitTempManual.Text = sngVazaoV.ToString()


                    frmWMT305_Calibracao.txtDEFMonitTempManual.Text = sngVazaoM.ToString()
                    frmWMT305_Calibracao.txtATENMonitTempManual.Text = sngVazaoP.ToString()
                End If
                ' Online temperature compensation on the data-log form is refreshed only for the
                ' data-logger codes 38, 39, 41 and 42.
                If (MGE_CheckIsFormOpened("frmWMT305_DataLog") AndAlso (intModelProg = 38 Or intModelProg = 39 Or intModelProg = 41 Or intModelProg = 42)) Then blnIsValid = frmWMT305_DataLog.funblnUpdateTempCompOnline()


            End If
            '***** Final WMT 305 *****

            If intModelProg = 22 Or intModelProg = 40 Then
                ' WUI101 codes 22 and 40: the alarm status is refreshed when the monitoring form
                ' is open, and the totaliser on the config form is refreshed only for code 40.
                ' These calls depend only on the forms being open, not on bit 32.
                If MGE_CheckIsFormOpened("frmWUI101_MonitoraStatus") Then blnIsValid = frmWUI101_MonitoraStatus.funblnUpdateStatusALarm
                If (intModelProg = 40 And MGE_CheckIsFormOpened("frmWUI101_Config")) Then blnIsValid = frmWUI101_Config.funblnUpdateTotMonitTOT
            End If

            ' Model 27 has an empty block here, as it does in the alarm and chart dispatches, so
            ' no model-specific refresh runs for it.
            If intModelProg = 27 Then    'WUI102

            End If

            ' WCC201 (30), WTC211 (31) and WUC211 (24, 25) refresh their alarm forms whenever
            ' those forms are open, again independent of bit 32.
            If intModelProg = 30 Then       'WCC201
                If MGE_CheckIsFormOpened("frmWCC201_MonitoraStatus") Then blnIsValid = frmWCC201_MonitoraStatus.funblnUpdateStatusALarm
                If MGE_CheckIsFormOpened("frmWCC201_Config") Then blnIsValid = frmWCC201_Config.funblnUpdateStatusALarm

            End If

            If intModelProg = 31 Then       'WTC211
                If MGE_CheckIsFormOpened("frmWTC211_MonitoraStatus") Then blnIsValid = frmWTC211_MonitoraStatus.funblnUpdateStatusALarm
            End If

            If (intModelProg = 24 Or intModelProg = 25) Then        'WUC211
                If MGE_CheckIsFormOpened("frmWUC211_MonitoraStatus") Then blnIsValid = frmWUC211_MonitoraStatus.funblnUpdateStatusALarm
            End If

            ' On success only the transmission counter grows, while the error path below
            ' increments both counters. txtTx therefore counts every completed cycle and txtErros
            ' only the failed ones; for example, 10 cycles with 2 failures show 10 and 2. The
            ' counts live in the global gtypMonitTxError.
            If (gintOnLineStatus And 2) = 2 Then
                gtypMonitTxError.intTotalTx += 1
                frmmonitoracao.txtTx.Text = gtypMonitTxError.intTotalTx
            End If

            ' Exit Sub keeps the success path from falling into the error handling below.
            Call funBln_ScreenAnimation()
            Exit Sub
        End If

        ' Inicializa varíavel que força a atualização dos gráficos e display de erros e trafégo
        blnIsValid = False

        ' Caso Monitoração esteja (on-off) atualiza a mensagem de erro na barra de status
        Select Case e.Result
            ' Error path. blnIsValid has been reset to False, so every chart updater below is
            ' called with True. Only result 1 shows a message and sets the status-bar text, using
            ' strings from the table offset by gintLanguage. Result 2 and all other codes change
            ' nothing in this Select.
            Case 1
                ' 1. Time-Out de resposta : Equipamento sem energia ou ip inválido ou num porta inválido
                '  Exibe em txtErro  do WMB 101
                Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), CStr(2))
                stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
            Case 2
                ' 2. Resposta inválida : Equipamento diferente do setado ou firmware errado
                '    Exibe em ^grProperty     do WMB 101
            Case Else
        End Select

        ' Erros dos gráficos de temperatura
        If ((gintOnLineStatus And 4) = 4) Then
            '                                    Al. I    Al. II   RS232
            If (intModelProg = 1 Or intModelProg = 5 Or intModelProg = 6) Then 'Controlador de temperatura WUI211
                ' This repeats the success path's model dispatch so the chart forms are also
                ' updated on failed cycles. With blnIsValid False, each of them receives True.
                blnIsValid = frmWUI211_Chart.FunblnUpdateChartWUI211(Not blnIsValid)
            ElseIf (intModelProg = 4) Then 'Controlador de temperatura WMP511
                blnIsValid = frmVBChartWMP511.FunblnUpdateChartWMP511(Not blnIsValid)
            ElseIf (intModelProg = 2) Then
                blnIsValid = frmWUC711_Chart.FunblnUpdateChartWUC711(Not blnIsValid)
            ElseIf (intModelProg = 26) Then
                blnIsValid = frmWUC712_Chart.FunblnUpdateChartWUC712(Not blnIsValid)
            ElseIf (intModelProg = 11) Then
                blnIsValid = frmWMB101_Chart.FunblnUpdateChartWMB101(Not blnIsValid)
            ElseIf (intModelProg = 12 Or intModelProg = 13 Or intModelProg = 14 Or intModelProg = 15) Then
                blnIsValid = frmWUC401_Chart.FunblnUpdateChartWUC401(Not blnIsValid)
            ElseIf (intModelProg = 19 Or intModelProg = 34) Then 'Controlador de temperatura WBT306/WBT301
                blnIsValid = frmWBT306_Chart.FunblnUpdateChartWBT306(Not blnIsValid)
            ElseIf (intModelProg = 22 Or intModelProg = 40) Then 'WUI101
                blnIsValid = frmWUI101_Chart.FunblnUpdateChartWUI101(Not blnIsValid)
            Else
                If (intModelProg = 27) Then 'WUI102

                Else
                    If (intModelProg = 30) Then    'WCC201
                        blnIsValid = frmWCC201_Chart.FunblnUpdateChartWCC201(Not blnIsValid)
                    ElseIf (intModelProg = 31) Then    'WTC 211
                        blnIsValid = frmWTC211_Chart.FunblnUpdateChartWTC211(Not blnIsValid)
                    ElseIf (intModelProg = 24 Or intModelProg = 25) Then 'WUC211
                        blnIsValid = frmWUC211_Chart.FunblnUpdateChartWUC211(Not blnIsValid)
                    ElseIf (intModelProg = 36 Or intModelProg = 37 Or intModelProg = 38 Or intModelProg = 39 Or intModelProg = 41 Or intModelProg = 42) Then         'WMT305
                        blnIsValid = frmWMT305_Chart.FunblnUpdateChartWMT305(Not blnIsValid)
                    End If
                End If
            End If
        End If

        ' With bit 2 set, both counters are incremented, the error count first. Unlike the success
        ' path, no screen animation call follows.
        If ((gintOnLineStatus And 2) = 2) Then
            gtypMonitTxError.intTotalError += 1
            frmmonitoracao.txtErros.Text = gtypMonitTxError.intTotalError
            gtypMonitTxError.intTotalTx += 1
            frmmonitoracao.txtTx.Text = gtypMonitTxError.intTotalTx
        End If

    End Sub

End Class
