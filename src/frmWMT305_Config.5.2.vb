' Edits the configuration of a WMT305-family instrument and shows its live status.
' FunBlnSalvarConfigDB_WMT305 reads each editor on the form, packs option buttons into bit masks,
' encodes negative values as 16-bit two's complement and writes each value under a short key
' through MDBFunInt_UpdateConfigWMT305. It keeps going after a failed write and returns one
' combined result. The Load handler initializes the controls, hides tabs and groups by equipment
' ID, and enables or shows features by online status and firmware version. Polling functions read
' status registers and light widget bulbs from single bits, and LoadChartAtenuacao builds the
' Brix-versus-attenuation chart.
Imports GraphicsServer.GSNet.Widgets
Imports System.Data.Odbc
Imports System.Threading
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron.System
Imports System.Math


Imports DevExpress.Utils

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Imports DevExpress.Utils.Win
Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    'Inicio do Formulário  ''''
    'Dividimos nosso inicio com duas rotinas uma para caregar os widgets do matriz
    'com valores salvos no banco e outra com a finalidade de pegar o valores da matriz e gravar no banco
    
    Public Function FunBlnSalvarConfigDB_WMT305() As Boolean
        ' One Single is reused for every value written. Its 24-bit mantissa holds every integer up
        ' to 65535 exactly, so the two's complement encodings below survive the conversion
        ' unchanged.
        Dim fsnlvlrconfig As Single = 0
        Dim fblnresult As Boolean

        ' Starts True and is cleared by any write that returns zero or less. No failure stops the
        ' sequence, so every key is still attempted after an earlier write fails.
        fblnresult = True

        Dim fintIdEqui As Integer = 0
        Dim fstrNomeEqui As String = ""
        Dim fintSvrSoft As Integer = 0
        Dim fintSvrHard As Integer = 0
        Dim fintNV3 As Integer = 0

        ' The equipment ID fetched here decides below which optional keys are written.
        Call Sub_GetIDandNomeEqui(fintIdEqui, fstrNomeEqui)
        Call FunGetFirmwareVersion(fintSvrSoft, fintSvrHard, fintNV3)

        'Ponto Decimal
        Dim fintPontoDecimal As Integer = cmbPontoDecimal.SelectedIndex
        ' The selected index also serves as the number of decimal places for the rounded values
        ' that follow. With index 2, a set point of 12.347 is stored as 12.35. Math.Round on a
        ' Decimal rounds midpoints to even.
        fsnlvlrconfig = fintPontoDecimal
        If MDBFunInt_UpdateConfigWMT305("PDMA", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Updata Type alarm 1
        fsnlvlrconfig = fcmbCondAlarme(1).SelectedIndex
        ' The alarm condition is stored as the combo index, so reordering the combo items changes
        ' the stored codes.
        If MDBFunInt_UpdateConfigWMT305("TPAL1", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update Type alarm 2
        fsnlvlrconfig = fcmbCondAlarme(2).SelectedIndex
        If MDBFunInt_UpdateConfigWMT305("TPAL2", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update Histerese 1
        fsnlvlrconfig = Math.Round(nUpDowHisterese1.Value, fintPontoDecimal)
        ' Negative values are stored as 16-bit two's complement: -5 becomes 65536 - 5 = 65531,
        ' while 0 to 65535 pass unchanged. The same encoding is repeated for each hysteresis,
        ' timeout and set point below.
        If fsnlvlrconfig < 0 Then fsnlvlrconfig = (65536 - (fsnlvlrconfig * -1))
        If MDBFunInt_UpdateConfigWMT305("HAL1", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update Histerese 2
        fsnlvlrconfig = Math.Round(nUpDowHisterese2.Value, fintPontoDecimal)
        If fsnlvlrconfig < 0 Then fsnlvlrconfig = (65536 - (fsnlvlrconfig * -1))
        If MDBFunInt_UpdateConfigWMT305("HAL2", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update TimeOut 1 alarme 1
        fsnlvlrconfig = Math.Round(nUDAl1T1.Value, fintPontoDecimal)
        If fsnlvlrconfig < 0 Then fsnlvlrconfig = (65536 - (fsnlvlrconfig * -1))
        If MDBFunInt_UpdateConfigWMT305("T1AL1", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update TimeOut 2 alarme 1
        fsnlvlrconfig = Math.Round(nUDAl1T2.Value, fintPontoDecimal)
        If fsnlvlrconfig < 0 Then fsnlvlrconfig = (65536 - (fsnlvlrconfig * -1))
        If MDBFunInt_UpdateConfigWMT305("T2AL1", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update SetPoint 1
        fsnlvlrconfig = Math.Round(nUpDowSetPoint1.Value, fintPontoDecimal)
        If fsnlvlrconfig < 0 Then fsnlvlrconfig = (65536 - (fsnlvlrconfig * -1))
        If MDBFunInt_UpdateConfigWMT305("SPAL1", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update TimeOut 1 alarme 2
        fsnlvlrconfig = Math.Round(nUDAl2T1.Value, fintPontoDecimal)
        If fsnlvlrconfig < 0 Then fsnlvlrconfig = (65536 - (fsnlvlrconfig * -1))
        If MDBFunInt_UpdateConfigWMT305("T1AL2", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update TimeOut 2 alarme 2
        fsnlvlrconfig = Math.Round(nUDAl2T2.Value, fintPontoDecimal)
        If fsnlvlrconfig < 0 Then fsnlvlrconfig = (65536 - (fsnlvlrconfig * -1))
        If MDBFunInt_UpdateConfigWMT305("T2AL2", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update SetPoint 2
        fsnlvlrconfig = Math.Round(nUpDowSetPoint2.Value, fintPontoDecimal)
        If fsnlvlrconfig < 0 Then fsnlvlrconfig = (65536 - (fsnlvlrconfig * -1))
        If MDBFunInt_UpdateConfigWMT305("SPAL2", fsnlvlrconfig) <= 0 Then fblnresult = False

        ' The frequency keys are written only for equipment IDs 36 and 37. For other IDs, FRE1 and
        ' FRE2 are left as they are in the database.
        If fintIdEqui = 36 Or fintIdEqui = 37 Then
            'Update Frequência 1
            fsnlvlrconfig = Math.Round(nUDFrequencia1.Value)
            If MDBFunInt_UpdateConfigWMT305("FRE1", fsnlvlrconfig) <= 0 Then fblnresult = False

            'Update Frequência 2
            fsnlvlrconfig = Math.Round(nUDFrequencia2.Value)
            If MDBFunInt_UpdateConfigWMT305("FRE2", fsnlvlrconfig) <= 0 Then fblnresult = False
        End If

        ' The RF definition and attenuation keys are written only for IDs 38, 39, 41 and 42.
        If fintIdEqui = 38 Or fintIdEqui = 39 Or fintIdEqui = 41 Or fintIdEqui = 42 Then

            'Update Definição RF1
            fsnlvlrconfig = Math.Round(nUD_Def_RF1.Value)
            If MDBFunInt_UpdateConfigWMT305("FRE1_DEF", fsnlvlrconfig) <= 0 Then fblnresult = False

            'Update Atenuação RF1
            fsnlvlrconfig = Math.Round(nUD_Aten_RF1.Value)
            If MDBFunInt_UpdateConfigWMT305("FRE1_ATEN", fsnlvlrconfig) <= 0 Then fblnresult = False

            'Update Definição RF2
            fsnlvlrconfig = Math.Round(nUD_Def_RF2.Value)
            If MDBFunInt_UpdateConfigWMT305("FRE2_DEF", fsnlvlrconfig) <= 0 Then fblnresult = False

            'Update Atenuação RF2
            fsnlvlrconfig = Math.Round(nUD_Aten_RF2.Value)
            If MDBFunInt_UpdateConfigWMT305("FRE2_ATEN", fsnlvlrconfig) <= 0 Then fblnresult = False

        End If

        ' ALIN is a bit mask. Bit 0 is set when the digital entry is chosen. Bit 1 is set when the
        ' RF1 curve option is not checked, bit 2 when RF1 attenuation is not checked, and bit 3
        ' when RF2 attenuation is not checked.
        Dim ALIN_ResultEntDig As Single = 0
        Dim ALIN_ResultCurvaRF1 As Single = 0
        Dim ALIN_ResultSinalAtenuacaoRF1 As Single = 0
        Dim ALIN_ResultSinalAtenuacaoRF2 As Single = 0

        If optEntradaDigital.Checked Then
            ALIN_ResultEntDig = 1
        Else
              ALIN_ResultEntDig = 0
        End If

        ' The sense is inverted here: the checked option contributes 0, and the alternative sets
        ' the bit.
        If optCurvaRF1.Checked Then
            ALIN_ResultCurvaRF1 = 0
        Else
            ALIN_ResultCurvaRF1 = 2
        End If

        If optSinalAtenuacao_RF1.Checked Then
            ALIN_ResultSinalAtenuacaoRF1 = 0
        Else
            ALIN_ResultSinalAtenuacaoRF1 = 4
        End If

        
        If optSinalAtenuacao_RF2.Checked Then
            ALIN_ResultSinalAtenuacaoRF2 = 0
        Else
            ALIN_ResultSinalAtenuacaoRF2 = 8
        End If



        ' The Single operands are converted to integers for Or. With digital entry chosen, the RF1
        ' curve unchecked, RF1 attenuation checked and RF2 attenuation unchecked, the result is 1
        ' Or 2 Or 0 Or 8 = 11.
        fsnlvlrconfig = ALIN_ResultEntDig Or ALIN_ResultCurvaRF1 Or ALIN_ResultSinalAtenuacaoRF1 Or ALIN_ResultSinalAtenuacaoRF2 'SomaALIN


        
        If MDBFunInt_UpdateConfigWMT305("ALIN", fsnlvlrconfig) <= 0 Then fblnresult = False

        ' CTRL_COMP packs two flags: bit 0 is set when compensation is disabled, and bit 1 when
        ' manual mode is chosen. Disabled and manual together give 1 Or 2 = 3.
        Dim ValorCTRL_COMP_HabDesab As Integer = 0
        Dim ValorCTRL_COMP_AutoMan As Integer = 0


        If optHabilitaCompTemp.Checked Then
            ValorCTRL_COMP_HabDesab = 0
        Else
            ValorCTRL_COMP_HabDesab = 1
        End If

        If optCompTemp_Aut.Checked Then
            ValorCTRL_COMP_AutoMan = 0
        Else
            ValorCTRL_COMP_AutoMan = 2
        End If

        fsnlvlrconfig = ValorCTRL_COMP_HabDesab Or ValorCTRL_COMP_AutoMan

        'Update ControleCompTemp
        If MDBFunInt_UpdateConfigWMT305("CTRL_COMP", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update intervalo de limpeza
        fsnlvlrconfig = Math.Round(nUDIntevalo.Value)
        ' The cleaning interval, injection time and freeze time are rounded to whole numbers and
        ' skip the negative encoding.
        If MDBFunInt_UpdateConfigWMT305("INT_LIMP", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update Injeção
        fsnlvlrconfig = Math.Round(nUDInjecao.Value)
        If MDBFunInt_UpdateConfigWMT305("INJE_TEMP", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update Congelamento
        fsnlvlrconfig = Math.Round(nUDCongelar.Value)
        If MDBFunInt_UpdateConfigWMT305("CONGEL_TEMP", fsnlvlrconfig) <= 0 Then fblnresult = False


        
        ' MASRL mask: bit 0 is set when alarm 1 has any relay entry other than index 0, and bit 1
        ' likewise for alarm 2. Bit 2 is set when self-cleaning is enabled, so both relays
        ' assigned with self-cleaning on gives 1 Or 2 Or 4 = 7.
        Dim MASRL_Msk_Rel1 As Single = 0
        Dim MASRL_Msk_Rel2 As Single = 0
        Dim MASRL_Msk_AutoLimp As Single = 0

        If cmbAl1Rele.SelectedIndex = 0 Then
            MASRL_Msk_Rel1 = 0
        Else
            MASRL_Msk_Rel1 = 1
        End If

        If cmbAl2Rele.SelectedIndex = 0 Then
            MASRL_Msk_Rel2 = 0
        Else
            MASRL_Msk_Rel2 = 2
        End If

        If optHabAutoLimp.Checked Then
            MASRL_Msk_AutoLimp = 4
        Else
            MASRL_Msk_AutoLimp = 0
        End If


        fsnlvlrconfig = MASRL_Msk_Rel1 Or MASRL_Msk_Rel2 Or MASRL_Msk_AutoLimp

        'Update Máscara Saída(s)
        If MDBFunInt_UpdateConfigWMT305("MASRL", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update filtro sinal de entrada
        fsnlvlrconfig = nUDFiltroEntrada.Value
        If MDBFunInt_UpdateConfigWMT305("FLTIN", fsnlvlrconfig) <= 0 Then fblnresult = False

        'Update antenas ar
        fsnlvlrconfig = nUDAntenasAr.Value
        If MDBFunInt_UpdateConfigWMT305("IOFR", fsnlvlrconfig) <= 0 Then fblnresult = False

        ' The packet count and logging interval are written only for IDs 38, 39, 41 and 42, the
        ' same IDs that write the RF keys above.
        If fintIdEqui = 38 Or fintIdEqui = 39 Or fintIdEqui = 41 Or fintIdEqui = 42 Then
            'Update Quantidade de pacotes
            fsnlvlrconfig = nUD_QtdePacotes.Value
            If MDBFunInt_UpdateConfigWMT305("PLOG", fsnlvlrconfig) <= 0 Then fblnresult = False

            'Update  Intervalo de datalog
            fsnlvlrconfig = nUDDataLoggerIntervalo.Value
            If MDBFunInt_UpdateConfigWMT305("ILOG", fsnlvlrconfig) <= 0 Then fblnresult = False
        End If

        'Update unit temp
        If optTempC.Checked Then
            ' Celsius maps to 0 and Fahrenheit to 1. Any other state, including neither option
            ' checked, maps to 2.
            fsnlvlrconfig = 0
        ElseIf optTempF.Checked Then
            fsnlvlrconfig = 1
        Else
            fsnlvlrconfig = 2
        End If

        If MDBFunInt_UpdateConfigWMT305("UTEMP", fsnlvlrconfig) <= 0 Then fblnresult = False


        'Update Coeficientes
        If optSinalAtenuacao_RF1.Checked = True Then

            ' RF1 saves the attenuation coefficient set when its attenuation option is checked,
            ' and the default set otherwise; RF2 does the same below. These calls return no
            ' result, so they cannot clear the result flag.
            Call Sub_SalvaCoeficientesATEN()
        Else
            Call Sub_SalvaCoeficientesDEFA()
          
        End If

        If optSinalAtenuacao_RF2.Checked = True Then

            Call Sub_SalvaCoeficientesATEN_RF2()
        Else
            Call Sub_SalvaCoeficientesDEFA_RF2()

        End If

        ' All four linearization grids are saved whichever signal option is active, each using the
        ' decimal-place count from the combo.
        If Not FunBln_SaveDBGridValueLinDEF(fintPontoDecimal) Then fblnresult = False
        If Not FunBln_SaveDBGridValueLinDEF_RF2(fintPontoDecimal) Then fblnresult = False
        If Not FunBln_SaveDBGridValueLinATEN(fintPontoDecimal) Then fblnresult = False
        If Not FunBln_SaveDBGridValueLinATEN_RF2(fintPontoDecimal) Then fblnresult = False

        'Update Ctrl Retrans rf 1
        If Not FunblnSaveDBCtrlRetrans(fintPontoDecimal) Then fblnresult = False

        ' The second retransmission channel is saved only for IDs 38, 39, 41 and 42.
        If fintIdEqui = 38 Or fintIdEqui = 39 Or fintIdEqui = 41 Or fintIdEqui = 42 Then
            'Update Ctrl Retrans rf 2
            If Not FunblnSaveDBCtrlRetrans_2(fintPontoDecimal) Then fblnresult = False
        End If
   
        'Update Valor de segurança
        fsnlvlrconfig = nUD_ValorDeSeguranca.Value * 10
        ' Scaled by 10 so that one decimal place is kept in the stored value: 2.5 is written as
        ' 25.
        If MDBFunInt_UpdateConfigWMT305("VSEG", fsnlvlrconfig) <= 0 Then fblnresult = False


        ' Marks a change on the main form only when a file is open or has been saved.
        If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then Call frmMain.Sub_IndicarMudanca(True)


        ' One boolean sums up every write, so the caller cannot tell which key failed.
        If fblnresult = False Then
            Return False
        Else
            Return True
        End If


    End Function

    Private Sub frmWMT305_Config_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    Private Sub frmWBT306_Config_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resets the global Modbus command array to a single element and fills the controls. It
        ' then tailors tabs and groups by equipment ID.
        Dim fintIdEqui As Integer = 0
        Dim fstrNomeEqui As String = ""

        'Initialize Global Command Structure
        ReDim gDwlStdModbus(0)

        Call Sub_InicializaWMT305()
        Call FunBlnUpdateControlsWMT305()

        Call Sub_GetIDandNomeEqui(fintIdEqui, fstrNomeEqui)

        ' The Profibus tab is removed for IDs 37, 39 and 41. Removing a page takes it out of the
        ' tab control's collection, but the tabProfibus field still refers to it.
        If fintIdEqui = 37 Or fintIdEqui = 39 Or fintIdEqui = 41 Then
            tabWMT305.TabPages.Remove(tabProfibus)
        End If

        ' IDs 36 and 37 lose the data-logger tab, the second retransmission group and the
        ' automatic/manual compensation group. IDs 38, 39, 41 and 42 show those groups instead.
        If fintIdEqui = 36 Or fintIdEqui = 37 Then
            tabWMT305.TabPages.Remove(tabDataLogger)
            gbTipoRetransmissao2.Visible = False
            gbAntenaAr.Visible = True
            gbCompTempAutMan.Visible = False
        End If

        If fintIdEqui = 38 Or fintIdEqui = 39 Or fintIdEqui = 41 Or fintIdEqui = 42 Then
            gbCompTempAutMan.Visible = True
            gbTipoRetransmissao2.Visible = True
            gbAntenaAr.Visible = True
        End If

        Dim svrsoft, svrhard, fsngNV3 As Integer
        ' The version parts are read once and reused by the three feature checks below, and each
        ' check also needs bit 0 of gintOnLineStatus. For self-cleaning, version 1.0 leaves the
        ' group disabled, while 1.1 or 3.0 enables it.
        Call FunGetFirmwareVersion(svrsoft, svrhard, fsngNV3)

        ' The firmware version is compared as major (svrsoft), then minor (svrhard), then NV3, so
        ' 3.0 enables the group. Offline (bit 0 of gintOnLineStatus clear) always disables it.
        If CBool(gintOnLineStatus And &H1) And (svrsoft > 1 Or (svrsoft = 1 And svrhard >= 1)) Then
            gbAutoLimpante.Enabled = True

        Else
            gbAutoLimpante.Enabled = False
        End If

        ' Temperature coefficient and reference temperature need version 2.3 or higher, while
        ' online.
        If CBool(gintOnLineStatus And &H1) And (svrsoft > 2 Or (svrsoft = 2 And svrhard >= 3)) Then
            gbCoefTemp.Visible = True
            gbTempRef.Visible = True
        Else
            gbCoefTemp.Visible = False
            gbTempRef.Visible = False
        End If

        ' The filter threshold and Brix point count need version 2.3.16 or higher.
        If CBool(gintOnLineStatus And &H1) And (svrsoft > 2 Or (svrsoft = 2 And (svrhard > 3 Or (svrhard = 3 And fsngNV3 >= 16)))) Then
            ' Example: version 2.3.15 hides these two groups, while 2.3.16 or 2.4.0 shows them.
            Me.gbdThresholdFiltro.Visible = True
            Me.gbdNumPtsBrix.Visible = True

        Else
            Me.gbdThresholdFiltro.Visible = False
            Me.gbdNumPtsBrix.Visible = False

        End If
        ' Bit 0x10000 is set for any positive status and cleared otherwise. Once it is set the
        ' value stays positive, so a later Load keeps it set.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = CInt(gintOnLineStatus) Or &H10000
        Else
            gintOnLineStatus = CInt(gintOnLineStatus) And Not (&H10000)
        End If

    End Sub


    'Fim do Formulário      ''''

    'Begin Sub-Rotinas de atualizacao de leds  ''''

    Public Function funblnUpdateDataLogger() As Boolean
        ' Exceptions from the status read or the LED update are caught and reported as False, the
        ' same as a failed read.
        Dim fint As Integer = 0

        Try
            If funbln_GetStatusDataLogger_WMT305(fint) Then
                Call AtualizaLedsDataLogger(fint)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Bit 0 of the CLOG value drives the memory-full bulb, and bit 1 drives the FIFO-empty bulb. A
    ''' value of 3 lights both bulbs, and 2 lights only the FIFO bulb.
    ''' </summary>
    Private Sub AtualizaLedsDataLogger(ByVal pintVlrCLOG As Integer)
        Dim bulbTest As GraphicsServer.GSNet.Widgets.Bulb
        Dim fintIdEqui As Integer = 0
        Dim fstrNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(fintIdEqui, fstrNomeEqui)


        '1 memória cheia
        bulbTest = CType(CType(Me.VbWidgetSLigaDatalogger.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        If (pintVlrCLOG And &H1) = 1 Then
            bulbTest.IsActive = True
        Else
            bulbTest.IsActive = False
        End If
        '1 Fifo Is Empty
        bulbTest = CType(CType(Me.VbWidgetSatusFifo.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        If (pintVlrCLOG And &H2) = 2 Then
            bulbTest.IsActive = True
        Else
            bulbTest.IsActive = False
        End If

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Replaces the label font only when the style changes, so no new Font is created on each poll.
    ''' The old font is disposed unless it is the parent's font object, which a label without its
    ''' own font returns; disposing that object would break the parent's drawing.
    ''' </summary>
    Private Sub Sub_SetFonteAutoLimpante(ByVal pStyle As FontStyle)
        Dim fontAnterior As Font = lblAutoLimpante.Font
        If fontAnterior.Style = pStyle Then Return
        lblAutoLimpante.Font = New Font(fontAnterior, pStyle)
        If lblAutoLimpante.Parent IsNot Nothing AndAlso fontAnterior IsNot lblAutoLimpante.Parent.Font Then fontAnterior.Dispose()
    End Sub

    ''' <summary>
    ''' Reads four alarm status registers and passes them to AtualizaLeds. A failed read and an
    ''' exception both give False.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim fintSRF, fintSALAR, fintSSINT, fintSGERA As Integer

        Try
            If funbln_GetStatusAlarm_WMT305(fintSRF, fintSALAR, fintSSINT, fintSGERA) Then
                Call AtualizaLeds(fintSRF, fintSALAR, fintSSINT, fintSGERA)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The bulb and label follow bit 3 (&amp;H8) of the general status register. SGERA = 12 gives
    ''' 12 And 8 = 8, which lights the system-on bulb and turns the label bold; SGERA = 4 turns both
    ''' off.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrSRF As Integer, ByVal pintVlrSALAR As Integer, ByVal pintVlrSSINT As Integer, ByVal pintVlrSGERA As Integer)
        Dim bulbTest As GraphicsServer.GSNet.Widgets.Bulb
        Dim fintIdEqui As Integer = 0
        Dim fstrNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(fintIdEqui, fstrNomeEqui)


        '1 System ON
        bulbTest = CType(CType(Me.VbWidget_StatusAutoLimpante.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        If (pintVlrSGERA And &H8) = &H8 Then
            ' Item checked
            Me.lblAutoLimpante.Text = "Sistema Ligado"
            Call Sub_SetFonteAutoLimpante(FontStyle.Bold)
            bulbTest.IsActive = True
        Else
            ' Item unchecked
            Me.lblAutoLimpante.Text = "Sistema Desligado"
            Call Sub_SetFonteAutoLimpante(FontStyle.Regular)
            bulbTest.IsActive = False
        End If

        Me.Refresh()

    End Sub
    '\\\\	FIM DA ROTINA DESCRITA       ''''

    ' /// INICIO DOS WIDGETS E CHARTS DE ALARMES ''''''

    ''' <summary>
    '''  Carrega o chart.
    ''' </summary>
    Public Sub LoadChartAtenuacao()

        ' Makes the form an MDI child of frmMain before the chart is set up.
        MdiParent = frmMain

        ' The first chart, the first legend and the two series created below are kept in fields
        ' that other members of the class use.
        Chart_Atenuacao = Me.ChartControl_Atenuacao.Charts(0)
        ChartControl_Atenuacao.Settings.RenderDevice = RenderDevice.GDI

        Dim chartBackStyle As NFillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
       ChartControl_Atenuacao.BackgroundStyle.FillStyle = chartBackStyle

        m_Legend_Atenuacao = ChartControl_Atenuacao.Legends(0)
       m_Legend_Atenuacao.Data.ExpandMode = LegendExpandMode.HorzWrap
       m_Legend_Atenuacao.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)


        ' The Y axis shows Brix with up to two decimals, and the X axis shows attenuation in mV.
        Dim primaryScaleConfigurator As Nevron.Chart.NStandardScaleConfigurator = Chart_Atenuacao.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        primaryScaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        primaryScaleConfigurator.Title.Text = "BRIX"
        primaryScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        Dim depthScaleConfigurator As Nevron.Chart.NStandardScaleConfigurator = Chart_Atenuacao.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        depthScaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        depthScaleConfigurator.Title.Text = "Atenuação (mV)"

        Chart_Atenuacao.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch

        'Configure gridlines
        Dim linearScale As Nevron.Chart.NLinearScaleConfigurator = Chart_Atenuacao.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        linearScale.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot
        linearScale.MajorGridStyle.SetShowAtWall(ChartWallType.Back, True)


        'Create line series
        line_Atenuacao = Chart_Atenuacao.Series.Add(SeriesType.SmoothLine)

        ' The smooth line holds estimated Brix and the point series holds measured Brix. Both use
        ' explicit X values, so each point sits at its attenuation rather than at its index.
        line_Atenuacao.Name = "Brix Estimado"
        line_Atenuacao.Legend.Mode = SeriesLegendMode.Series

        line_Atenuacao.BorderStyle.Color = Color.Indigo
        line_Atenuacao.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)
        line_Atenuacao.FillStyle = New NColorFillStyle(Color.Indigo)

        line_Atenuacao.UseXValues = True
        line_Atenuacao.UseZValues = False
        line_Atenuacao.DataLabelStyle.Visible = False


        line_Atenuacao.MarkerStyle.Visible = True
        line_Atenuacao.MarkerStyle.PointShape = Nevron.Chart.PointShape.Cylinder
        line_Atenuacao.MarkerStyle.BorderStyle.Color = Color.Indigo

        line_Atenuacao.MarkerStyle.AutoDepth = False
        ' Marker width, height and depth are each 7 / 5 = 1.4 percent of the parent size.
        line_Atenuacao.MarkerStyle.Width = New NLength(7 / 5, NRelativeUnit.ParentPercentage)
        line_Atenuacao.MarkerStyle.Height = New NLength(7 / 5, NRelativeUnit.ParentPercentage)
        line_Atenuacao.MarkerStyle.Depth = New NLength(7 / 5, NRelativeUnit.ParentPercentage)

        'Create Point series
        Point_Atenuacao = Chart_Atenuacao.Series.Add(SeriesType.Point)
        Point_Atenuacao.Name = "Brix medido"
        Point_Atenuacao.Size = New NLength(2, NRelativeUnit.ParentPercentage)

        Point_Atenuacao.PointShape = Nevron.Chart.PointShape.Ellipse
        Point_Atenuacao.FillStyle = New NColorFillStyle(Color.Yellow)
        Point_Atenuacao.BorderStyle.Color = Color.DarkBlue

        Point_Atenuacao.DataLabelStyle.Visible = False

        'Import data
        Point_Atenuacao.UseXValues = True


        'Create Table
        Dim tab As New DataTable("Table")
        ' A one-row table with the point (0, 0) seeds the line, so the chart has data before any
        ' regression runs.
        tab.Columns.Add("ValueY", GetType(Double))
        tab.Columns.Add("ValueX", GetType(Double))

        'Delete all loaded data for the first series
       series = Chart_Atenuacao.Series(0)

        Dim rnd As Random = New Random()
        'Clear all the data from the series
        series.Values.Clear()
        'Fill the table with data
        tab.Rows.Add(0, 0)

        ' Import the data
        line_Atenuacao.Values.FillFromDataTable(tab, "ValueY")
       line_Atenuacao.XValues.FillFromDataTable(tab, "ValueX")

        line_Atenuacao.DisplayOnAxis(StandardAxis.PrimaryY, True)

        ' The regression runs only when RF1 uses the attenuation signal. Otherwise this method
        ' leaves only the origin point in the line.
        If (optSinalAtenuacao_RF1.Checked() = True) Then
            'Faz regressao mediante os valores da tabela de atenuação e definição
            Call RegressaoAtenuacao()
        End If

        'Cria um Node do tipo tooltip
        ChartControl_Atenuacao.Controller.Tools.Add(New NTooltipTool)
       

    End Sub


    ' \\\\ FIM WIDGETS E CHARTS DE ALARMES   

End Class
