' Collects the values on the WUI101 configuration form and writes them into the working database,
' one mnemonic at a time, and also fills and adjusts the form's controls from that database. The
' save path starts at the close button. It checks that the two totalizer set point boxes are
' numeric, then runs the main save function, which calls helpers for the linearization grid,
' retransmission and, for equipment ID 40, the totalizer. Each save step only clears a shared
' success flag, so one failed write does not stop the later writes. Negative values are stored as
' unsigned 16-bit numbers by adding 65536 and are decoded on load by subtracting 65536. Which
' controls are shown or enabled depends on the equipment ID from Sub_GetIDandNomeEqui and on the
' sensor type row in Equip_Detail.
Option Compare Text

Imports Garravel.Mod_Comm
Imports Garravel.Mod_General
Imports Garravel.Mod_DataBase
Imports Garravel.Mod_WUI101


Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

#Region "Bool - Salvar as configurações do equipamento WUI101 no banco"
    ''' <summary>
    ''' Returns True only when every write reports at least one updated row and every helper returns
    ''' True. Any write returning zero or less makes the result False, but all remaining writes are
    ''' still attempted.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_WUI101() As Boolean
        Dim sngValue As Single = 0
        Dim blnTransmistido As Boolean = True

        Dim strSQL As String = ""
        Dim intIDEquip As Integer = 0
        Dim strModelo As String = ""
        Dim bytFirmware As Integer = 0
        Dim bytVFirmware As Integer = 0
        Dim bytFFirmware As Integer = 0

        ' Equipment ID and model name are filled by reference. The model name picks the
        ' [model_Modbus] table, and the ID decides the set point layout and whether totalizer
        ' settings are saved.
        Sub_GetIDandNomeEqui(intIDEquip, strModelo)
        FunGetFirmwareVersion(bytFirmware, bytVFirmware, bytFFirmware)

        'Senha do Equipamento 
        '----------------------------
        strSQL = "SELECT * FROM [" & strModelo & "_Modbus] WHERE Mnemonico = 'LOCKEY' ;"
        ' LOCKEY is copied from the model's Modbus table, not read from any control, so the saved
        ' value is whatever that table holds.
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If MDBFunInt_UpdateConfigWUI101("LOCKEY", sngValue) <= 0 Then
                    blnTransmistido = False
        End If

        ' Aba Sensor 
        '----------------------------
        sngValue = cmbTipoSensor.SelectedIndex
        If MDBFunInt_UpdateConfigWUI101("TYPIN", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        ' The decimal point combo index is the rounding precision for every scaled value below, so
        ' it is read once before them.
        Dim intDecimalPlace As Integer = cmbPontoDecimal.SelectedIndex
        sngValue = intDecimalPlace
        If MDBFunInt_UpdateConfigWUI101("ENGDP", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        ' The value is rounded to the chosen decimal places, and negatives are wrapped into 16-bit
        ' unsigned form: an offset of -12.5 with one decimal is stored as 65523.5. The same
        ' pattern repeats for each signed field below.
        sngValue = Math.Round(nUpDowOffSet.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If
        If MDBFunInt_UpdateConfigWUI101("OFSIN", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowIndMax.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If
        If MDBFunInt_UpdateConfigWUI101("ENGHI", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowIndMin.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If
        If MDBFunInt_UpdateConfigWUI101("ENGLO", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        Dim IntBO As Integer = cmbTipoBurnOut.SelectedIndex
        sngValue = IntBO
        If MDBFunInt_UpdateConfigWUI101("BRSEL", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowBOLow.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If
        If MDBFunInt_UpdateConfigWUI101("BRUNDER", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowBOHigh.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If
        If MDBFunInt_UpdateConfigWUI101("BRUPPER", sngValue) <= 0 Then
            blnTransmistido = False
        End If


        'Tela de  Atribuição de Alarmes
        '------------------------------------------------------
        Dim bytDummy As Byte = 0
        Dim bytC As Integer = 0

        ' The alarm condition index fills the low bits and the relay checkbox sets bit 4 (&H10):
        ' condition 3 with relay 1 checked is stored as 19.
        sngValue = fcmbCondAlarme(1).SelectedIndex
        If configRele1.CheckState Then
            bytC = 1
        Else
            bytC = 0
        End If
        sngValue = sngValue Or (bytC * &H10)

        If MDBFunInt_UpdateConfigWUI101("TPAL1", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        Dim intRust As Integer = 0


        ' Same packing as alarm 1, using the relay 2 checkbox for bit 4.
        sngValue = fcmbCondAlarme(2).SelectedIndex
        If configRele2.CheckState Then
            intRust = 1
        Else
            intRust = 0
        End If

        sngValue = sngValue Or (intRust * &H10)
        If MDBFunInt_UpdateConfigWUI101("TPAL2", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowHisterese1.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If
        If MDBFunInt_UpdateConfigWUI101("HTAL1", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowHisterese2.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If

        If MDBFunInt_UpdateConfigWUI101("HTAL2", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowA1TEspera1.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If
        If MDBFunInt_UpdateConfigWUI101("T1AL1", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowA1TEspera2.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If

        If MDBFunInt_UpdateConfigWUI101("T2AL1", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowA2TEspera1.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If
        If MDBFunInt_UpdateConfigWUI101("T1AL2", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = Math.Round(nUpDowA2TEspera2.Value, intDecimalPlace)
        If sngValue < 0 Then
            sngValue = 65536 + sngValue
        End If

        If MDBFunInt_UpdateConfigWUI101("T2AL2", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        Dim intLSByte1 As Integer
        Dim intMSByte1 As Integer
        Dim intSP_Al1 As Integer
        Dim sngSP_Al1 As Single

        Dim bytArraySP_Al1() As Byte
        ' ID 22 stores each alarm set point in one 16-bit register. ID 40 stores it as an integer
        ' split into a low (L) and a high (H) register. Any other ID writes no set point.
        If intIDEquip = 22 Then
            sngValue = Math.Round(nUpDowSetPoint1.Value, intDecimalPlace)
            If sngValue < 0 Then
                sngValue = 65536 + sngValue
            End If
            If MDBFunInt_UpdateConfigWUI101("SPAL1", sngValue) <= 0 Then
                blnTransmistido = False
            End If

        ElseIf intIDEquip = 40 Then
            intLSByte1 = 0
            intMSByte1 = 0
            intSP_Al1 = Val(txtTotSP_Al1.Text)
            ' The value sent to the device comes from the up-down control rounded to the combo's
            ' decimal places, not from the text box.
            intSP_Al1 = Convert.ToInt32(Math.Round(nUpDowSetPoint1.Value, intDecimalPlace))
            sngSP_Al1 = Convert.ToSingle(Math.Round(nUpDowSetPoint1.Value, intDecimalPlace))
            ' The set point is scaled to an integer by the form field fintPDecimal, not by the
            ' combo index used for rounding: 12.5 with fintPDecimal 1 becomes 125.
            If fintPDecimal = 1 Then
                sngSP_Al1 = sngSP_Al1 * 10
            ElseIf fintPDecimal = 2 Then
                sngSP_Al1 = sngSP_Al1 * 100
            ElseIf fintPDecimal = 3 Then
                sngSP_Al1 = sngSP_Al1 * 1000
            End If

            intSP_Al1 = sngSP_Al1
            FunBln_Convert_Int32To4Bytes(sngSP_Al1, bytArraySP_Al1)
            ' Elements 0 and 1 form the low word and elements 2 and 3 the high word, so the two
            ' registers recombine as high * 65536 + low. For 70000 that gives low 4464 and high 1.
            intLSByte1 = (bytArraySP_Al1(1) * 256) + bytArraySP_Al1(0)
            intMSByte1 = (bytArraySP_Al1(3) * 256) + bytArraySP_Al1(2)
            If MDBFunInt_UpdateConfigWUI101("SPAL1L", intLSByte1) <= 0 Then
                blnTransmistido = False
            Else
            End If

            If MDBFunInt_UpdateConfigWUI101("SPAL1H", intMSByte1) <= 0 Then
                blnTransmistido = False
            Else
            End If
        End If

        Dim intLSByte2 As Integer
        Dim intMSByte2 As Integer
        Dim intSP_Al2 As Integer
        Dim sngSP_Al2 As Single
        Dim bytArraySP_Al2() As Byte
        If intIDEquip = 22 Then
            sngValue = Math.Round(nUpDowSetPoint2.Value, intDecimalPlace)
            If sngValue < 0 Then
                sngValue = 65536 + sngValue
            End If
            If MDBFunInt_UpdateConfigWUI101("SPAL2", sngValue) <= 0 Then
                blnTransmistido = False
            End If
        ElseIf intIDEquip = 40 Then
            intLSByte2 = 0
            intMSByte2 = 0
            intSP_Al2 = Val(txtTotSP_Al2.Text)
            intSP_Al2 = Convert.ToInt32(Math.Round(nUpDowSetPoint2.Value, intDecimalPlace))
            ' Scaled by fintPDecimal in the same way as alarm 1 before splitting into two
            ' registers.
            sngSP_Al2 = Convert.ToSingle(Math.Round(nUpDowSetPoint2.Value, intDecimalPlace)) ''atenção, necessário trabalhar o valor com ponto decimal

            If fintPDecimal = 1 Then
                sngSP_Al2 = sngSP_Al2 * 10
            ElseIf fintPDecimal = 2 Then
                sngSP_Al2 = sngSP_Al2 * 100
            ElseIf fintPDecimal = 3 Then
                sngSP_Al2 = sngSP_Al2 * 1000
            End If

            intSP_Al2 = sngSP_Al2

            ' Unlike alarm 1, the truncated integer copy is passed to the byte converter.
            FunBln_Convert_Int32To4Bytes(intSP_Al2, bytArraySP_Al2)
            intLSByte2 = (bytArraySP_Al2(1) * 256) + bytArraySP_Al2(0)
            intMSByte2 = (bytArraySP_Al2(3) * 256) + bytArraySP_Al2(2)

            If MDBFunInt_UpdateConfigWUI101("SPAL2L", intLSByte2) <= 0 Then
                blnTransmistido = False
            Else
            End If

            If MDBFunInt_UpdateConfigWUI101("SPAL2H", intMSByte2) <= 0 Then
                blnTransmistido = False
            Else
            End If
        End If

        ' Dados referentes ao trimpot.
        '-----------------------------------
        sngValue = nUDEntradaFreqMax.Value
        ' Frequency limits and the input filter are stored as raw control values, with no rounding
        ' and no negative wrapping.
        If MDBFunInt_UpdateConfigWUI101("FMXIN", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        sngValue = nUDEntradaFreqMin.Value
        If MDBFunInt_UpdateConfigWUI101("FMNIN", sngValue) <= 0 Then
            blnTransmistido = False
        End If


        ' Dados referentes ao filtro que o equipamento possui.
        '-----------------------------------------------------
        sngValue = nUDFiltroEntrada.Value
        If MDBFunInt_UpdateConfigWUI101("FLTIN", sngValue) <= 0 Then
            blnTransmistido = False
        End If


        ' Each helper is called before And combines its result, so it always runs and can only
        ' clear the flag, never set it back.
        blnTransmistido = FunBln_SaveDBGridValueLin(intDecimalPlace) And blnTransmistido ' Salvar a tabela de linearização .

        blnTransmistido = FunblnSaveDBCtrlRetrans(intDecimalPlace) And blnTransmistido

        ' Totalizer settings are saved only for ID 40; the load handler removes that tab for ID
        ' 22.
        If intIDEquip = 40 Then
            ' Salvo as configurações referentes ao totalizador.
            blnTransmistido = FunblnSaveDBWUI101Tot() And blnTransmistido
        End If

        ' Aba Formulação
        '----------------------------------
        If optTempC.Checked Then
            ' UNTMP stores 0 for the Celsius option and 1 for any other state.
            sngValue = 0 'temperatura em celsius 
        Else
            sngValue = 1 'temperatura em fahrenheit 
        End If

        If MDBFunInt_UpdateConfigWUI101("UNTMP", sngValue) <= 0 Then
            blnTransmistido = False
        End If

        If blnTransmistido = False Then
            Return False
        Else
            Return True
        End If

    End Function

#End Region

    ''' <summary>
    ''' Resets the global gDwlStdModbus array to a single element. For ID 22 it removes the
    ''' totalizer tab and hides both totalizer set point boxes, then sets the caption from
    ''' gstrEquip.
    ''' </summary>
    Private Sub frmWUI101_Config_Load_1(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ReDim gDwlStdModbus(0)
        Dim intIDEquip As Integer = 0
        Dim strModelo As String = ""

        Sub_GetIDandNomeEqui(intIDEquip, strModelo)
        ' Na interface de códigos 22 (Tv6000) existe o set point 1 e set point 2 iguais aos do equipamento.
        ' Porém estes são modificados de acordo com setpoint do equipamento e o valor do totalizador.

        If intIDEquip = 22 Then
            ' Caso em que o equipamento é o Tv6000.
            ' Escondendo a aba totalizador, pois este não é afetado pela mesma. (Mesma é apenas um fluxômetro)
            tabWUI101.TabPages.Remove(tabTotalizacao)
            txtTotSP_Al1.Visible = False
            txtTotSP_Al2.Visible = False
        ElseIf intIDEquip = 40 Then
            ' Caso em que o equipamento é o Totalizador.
        End If
        Me.Text = gstrEquip & " Configuração"

    End Sub

    ''' <summary>
    ''' Rebuilds the 20-row linearization grid from the model's _Config table. Row n gets the stored
    ''' LIN_IN_nn and LIN_OUT_nn values, then the enable checkbox is set from LINON.
    ''' </summary>
    Private Sub Sub_PopulateGridLin(ByVal psngIndMax As Single, ByVal psngIndMin As Single)
        Dim strSQL_Aux As String = ""
        Dim strMnemonico As String = ""
        Dim strMnemonicoOut As String = ""
        Dim sngAddrOf_In As Single = 0
        Dim sngAddrOf_Out As Single = 0
        Dim intIDEquip As Integer = 0
        Dim strModelo As String = ""

        Sub_GetIDandNomeEqui(intIDEquip, strModelo)
        dgViewLin.Rows.Clear()
        Dim sngLinenOn As Single
        For count As Byte = 1 To 20
            ' Zero-padding keeps mnemonics two digits wide: row 5 reads LIN_IN_05 and row 12 reads
            ' LIN_IN_12.
            If count < 10 Then
                strMnemonico = "LIN_IN_0" & count
            Else
                strMnemonico = "LIN_IN_" & count
            End If

            strSQL_Aux = "SELECT * FROM [" & strModelo & "_Config] WHERE Mnemonico = '" & strMnemonico & "' ;"
            sngAddrOf_In = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", _
                                                    strSQL_Aux, "Mnemonico")
            ' A return of -1 is treated as "no value" and the cell shows 0.
            If sngAddrOf_In <> -1 Then
                'Salvo como Single
                'Verifica se deu overflow...
                If sngAddrOf_In > 32768 Then
                    sngAddrOf_In = -1 * (65536 - sngAddrOf_In)
                Else
                    Try
                        sngAddrOf_In = CSng(sngAddrOf_In)
                    Catch ex As Exception
                        sngAddrOf_In = 0
                    End Try
                End If
                ' Rounded to fintPDecimal places for display.
                sngAddrOf_In = Math.Round(sngAddrOf_In, fintPDecimal)
            Else
                sngAddrOf_In = 0
            End If

            If count < 10 Then
                strMnemonicoOut = "LIN_OUT_0" & count
            Else
                strMnemonicoOut = "LIN_OUT_" & count
            End If

            ' Membro da tabela de Linearização Outpoint 

            strSQL_Aux = "SELECT * FROM [" & strModelo & "_Config] WHERE Mnemonico = '" & strMnemonicoOut & "' ;"
            sngAddrOf_Out = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", _
                                                    strSQL_Aux, "Mnemonico")
            ' Same -1 handling and 16-bit sign decoding as the input point.
            If sngAddrOf_Out <> -1 Then
                'Salvo como Single
                'Verifica se deu overflow...
                If sngAddrOf_Out > 32768 Then
                    sngAddrOf_Out = -1 * (65536 - sngAddrOf_Out)
                Else
                    Try
                        sngAddrOf_Out = CSng(sngAddrOf_Out)
                    Catch ex As Exception
                        sngAddrOf_Out = 0
                    End Try
                End If
                sngAddrOf_Out = Math.Round(sngAddrOf_Out, fintPDecimal)
            Else
                sngAddrOf_Out = 0
            End If

            ' The row number goes in cell 0, the input in cell 1 and the output in cell 2; the
            ' save routine rebuilds mnemonics from cell 0.
            Dim RowArray_Out() As String = New String() {count, sngAddrOf_In, sngAddrOf_Out}
            dgViewLin.Rows.Add(RowArray_Out)
        Next
        'Este campo tem como objetivo informar se a linearização off line será habilitada. 
        '------------------------------------------------------
        strSQL_Aux = "SELECT * FROM [" & strModelo & "_Config] WHERE Mnemonico = 'LINON' ;"
        sngLinenOn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", _
                                                    strSQL_Aux, "Mnemonico")
        ' When LINON is missing (-1) the checkbox keeps its current state; 0 unchecks it and any
        ' other value checks it.
        If sngLinenOn <> -1 Then
            If sngLinenOn = 0 Then
                chkHabilitaLin.Checked = False
            Else
                chkHabilitaLin.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes every grid row back as a LIN_IN_/LIN_OUT_ pair, then the LINON flag. It keeps going
    ''' after failures and returns False if any write updated nothing.
    ''' </summary>
    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) As Boolean
        Dim blnStatus As Boolean = True
        Dim strSQL As String = ""
        Dim sngValue As Single = 0
        Dim intIDEquip As Integer = 0
        Dim strModelo As String = ""

        Sub_GetIDandNomeEqui(intIDEquip, strModelo)
        ' The row count is held in a Byte, so it must stay below 256; an empty grid skips straight
        ' to LINON.
        Dim bytNumLinear As Byte = dgViewLin.Rows.Count
        For bytC As Byte = 1 To bytNumLinear
            Dim strMnemonicoIn As String = ""
            Dim strMnemonicoOut As String = ""
            ' Padding is chosen by row position, but the number appended comes from cell 0. The
            ' two agree only while cell 0 holds the row number written by Sub_PopulateGridLin.
            If bytC < 10 Then
                strMnemonicoIn = "LIN_IN_0" & dgViewLin.Rows(bytC - 1).Cells(0).Value
                strMnemonicoOut = "LIN_OUT_0" & dgViewLin.Rows(bytC - 1).Cells(0).Value
            Else
                strMnemonicoIn = "LIN_IN_" & dgViewLin.Rows(bytC - 1).Cells(0).Value
                strMnemonicoOut = "LIN_OUT_" & dgViewLin.Rows(bytC - 1).Cells(0).Value
            End If
            Dim sngLinIn As Single = dgViewLin.Rows(bytC - 1).Cells(1).Value
            Dim sngLinOut As Single = dgViewLin.Rows(bytC - 1).Cells(2).Value
            ' Negatives are wrapped to unsigned 16-bit (-5 becomes 65531), the inverse of the
            ' decoding in Sub_PopulateGridLin.
            If sngLinIn < 0 Then
                sngLinIn = 65536 - (sngLinIn * -1)
            End If

            If MDBFunInt_UpdateConfigWUI101(strMnemonicoIn, sngLinIn) <= 0 Then
                blnStatus = False
            End If

            If sngLinOut < 0 Then
                sngLinOut = 65536 - (sngLinOut * -1)
            End If
            If MDBFunInt_UpdateConfigWUI101(strMnemonicoOut, sngLinOut) <= 0 Then
                blnStatus = False
            End If
        Next

        ' LINON is 1 when the checkbox is checked, else 0.
        If chkHabilitaLin.Checked Then
            sngValue = 1
        Else
            sngValue = 0
        End If
        If MDBFunInt_UpdateConfigWUI101("LINON", sngValue) <= 0 Then
            blnStatus = False
        End If

        Return blnStatus

    End Function

    ''' <summary>
    ''' Saves the totalizer settings for ID 40. Unlike the other savers, it stops at the first
    ''' failed write, skips the rest and returns False.
    ''' </summary>
    Private Function FunblnSaveDBWUI101Tot() As Boolean
        Dim intIDEquip As Integer = 0
        Dim strModelo As String = ""
        Dim sngValue As Single = 0
        Dim blnStatus As Boolean = True
        Sub_GetIDandNomeEqui(intIDEquip, strModelo)

        ' Dados referentes a habilitação da tabela.
        '--------------------------------------------------------
        If optHabilitaTot.Checked Then
            sngValue = 1
        ElseIf optDesabilitaTotDig.Checked Then
            sngValue = 2
        Else
            sngValue = 0
        End If
        If MDBFunInt_UpdateConfigWUI101("ENABLE", sngValue) <= 0 Then
            blnStatus = False
            GoTo error_1
        End If

        ' Dados sobre a predeterminação da contagem.
        '--------------------------------------------------------
        If optPreDeterAuto.Checked Then
            sngValue = 1
        Else
            sngValue = 0
        End If
        If MDBFunInt_UpdateConfigWUI101("PREDET", sngValue) <= 0 Then
            blnStatus = False
            GoTo error_1
        End If

        ' Dados sobre a contagem total do sistema. 
        '--------------------------------------------------------
        sngValue = nUD_TOT_COUNT.Value
        If MDBFunInt_UpdateConfigWUI101("TOTCOUNT", sngValue) <= 0 Then
            blnStatus = False
            GoTo error_1
        End If

        ' Dados sobre o tempo de predeterminação da contagem.
        sngValue = nUD_Tot_Tempo.Value
        If MDBFunInt_UpdateConfigWUI101("TOTTEMP", sngValue) <= 0 Then
            blnStatus = False
            GoTo error_1
        End If

        ' Dados referentes sobre a maneira de resetar o mesmo 
        sngValue = cbbResetaTot.SelectedIndex
        If MDBFunInt_UpdateConfigWUI101("RESET", sngValue) <= 0 Then
            blnStatus = False
            GoTo error_1
        End If

        ' Dados referentes ao Modo de funcionamento do totalizador (Adiçao ou Diferença)
        If optModoTotalizador.Checked = True Then
            sngValue = 0
        Else
            sngValue = 1
        End If

        If MDBFunInt_UpdateConfigWUI101("MODO", sngValue) <= 0 Then
            blnStatus = False
            GoTo error_1
        End If

' Every failed write jumps here, so settings after it are left unchanged in the database.
error_1:
        Return blnStatus
    End Function

    ''' <summary>
    ''' Refuses to save while either totalizer set point box is non-numeric and focuses the first
    ''' bad box. Otherwise it saves and closes the form only when the save reports success.
    ''' </summary>
    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click
        ' Verifica se os campos de Set Point são númericos.
        ' Caso não sejam é necessário dar destaque ao campo incorreto.

        If Not IsNumeric(txtTotSP_Al1.Text) And Not IsNumeric(txtTotSP_Al2.Text) Then
            MsgBox("Os valores dos parâmetros Set Point Alarme 1 e Set Point Alarme 2 não são númericos. " _
                   & "É necessário alterar estes parâmetros por um valor correto.", MsgBoxStyle.Exclamation)
            txtTotSP_Al1.Focus()
            txtTotSP_Al1.Show()
            Exit Sub
        ElseIf Not IsNumeric(txtTotSP_Al1.Text) And IsNumeric(txtTotSP_Al2.Text) Then
            MsgBox("Valor do parâmetro Set Point Alarme 1 não é númerico. " _
                   & "É necessário alterar este parâmetro por um valor correto.", MsgBoxStyle.Exclamation)
            txtTotSP_Al1.Focus()
            txtTotSP_Al1.Show()
            Exit Sub
        ElseIf IsNumeric(txtTotSP_Al1.Text) And Not IsNumeric(txtTotSP_Al2.Text) Then
            MsgBox("Valor do parâmetro Set Point Alarme 2 não é númerico. " _
                   & "É necessário alterar este parâmetro por um valor correto.", MsgBoxStyle.Exclamation)
            txtTotSP_Al2.Focus()
            txtTotSP_Al2.Show()
            Exit Sub
        End If


        ' On failure the form stays open for another try; writes that succeeded before the failure
        ' remain in the database.
        If Not FunBlnSalvarConfigDB_WUI101() Then
            MsgBox("Não foi possível salvar as configurações do equipamento.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replacing each typed key with an empty character means the sensor combo can only be changed
    ''' by picking from its list.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Reapplies limits and enables for the new sensor type. It then flags a pending change when
    ''' the type differs from the one held by sObjBussinesWUI101 and a file is open or has been
    ''' saved.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        Dim IntIpoSensor As Integer = cmbTipoSensor.SelectedIndex

        ' Não alterar este procedimento.
        Sub_HabilitaIndMinEIndMax()

        ' Sensor type 16 is the only one that enables the maximum frequency group.
        If IntIpoSensor = 16 Then
            gbFreqMax.Enabled = True
        Else
            gbFreqMax.Enabled = False
        End If
        If IntIpoSensor <> sObjBussinesWUI101.GetTipoSensor Then
            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Looks up the Equip_Detail row for this equipment ID and the selected sensor type, then sets
    ''' the decimal point, indication range, default indication values and which controls are
    ''' enabled. With no matching row it only shows a message.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim intIDEquip As Integer = 0
        Dim strModelo As String = ""
        Dim strSQL As String = ""
        Dim rsConfig As DAO.Recordset
        Dim i As Integer = fintCanal

        Sub_GetIDandNomeEqui(intIDEquip, strModelo)

        ' Both the ID and the sensor index are numbers concatenated into the SQL text.
        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(intIDEquip) & " AND TipoSensor = " & _
        Me.cmbTipoSensor.SelectedIndex & ""

        rsConfig = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rsConfig.EOF = False Then
            ' Dados referentes a PT100 3 Fios
            If rsConfig.Fields("TipoSensor").Value = 8 Then ' PT100_3Fios
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf (rsConfig.Fields("TipoSensor").Value >= 0 And rsConfig.Fields("TipoSensor").Value <= 7) Then ' Termopares
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf (rsConfig.Fields("TipoSensor").Value = 14) Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rsConfig.Fields("TipoSensor").Value = 16 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rsConfig.Fields("TipoSensor").Value = 17 Then
            End If

            Dim intOriginalDP As Integer = 0
            Dim intSetDecimalPlace As Integer = 0
            ' The range shrinks by ten for each decimal place, so the raw count stays within
            ' ±30000: two decimals give limits of ±300. intOriginalDP is the matching divisor for
            ' the database limits.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -30000
                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -30000
                    intSetDecimalPlace = 0
                    intOriginalDP = 1
                Case 1
                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -3000
                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -3000
                    intSetDecimalPlace = 1
                    intOriginalDP = 10
                Case 2
                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -300
                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -300
                    intSetDecimalPlace = 2
                    intOriginalDP = 100
                Case 3
                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -30
                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -30
                    intSetDecimalPlace = 3
                    intOriginalDP = 1000
                Case Else
                    intOriginalDP = 1
            End Select
            Dim sngValor As Single = 0

            ' Dados referentes a PT100 3 Fios
            If rsConfig.Fields("TipoSensor").Value = 8 Then ' PT100_3Fios
                intOriginalDP = 1
            End If
            ' Default limits are loaded only for sensor types the user may not alter; alterable
            ' types keep the values already in the controls.
            If rsConfig.Fields("Alterar").Value = False Then
                If IsDBNull(rsConfig.Fields("ValorMaximo").Value) = False Then
                    ' Example: ValorMaximo 3000 with two decimal places gives 30. The maximum is
                    ' clamped only against its upper bound, and the minimum only against its lower
                    ' bound.
                    sngValor = rsConfig.Fields("ValorMaximo").Value / intOriginalDP
                    If sngValor > nUpDowIndMax.Maximum Then
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = sngValor
                    End If
                Else
                    ' With no database limit, the stored device value is used, reading bit 15 as
                    ' the sign: 65236 becomes -300.
                    If (sObjBussinesWUI101.GetIndMax(fintCanal) And 32768) = 32768 Then
                        nUpDowIndMax.Value = -1 * (65536 - sObjBussinesWUI101.GetIndMax(fintCanal))
                    Else
                        nUpDowIndMax.Value = sObjBussinesWUI101.GetIndMax(fintCanal)
                    End If
                End If

                nUpDowIndMax.DecimalPlaces = intSetDecimalPlace

                If IsDBNull(rsConfig.Fields("ValorMinimo").Value) = False Then
                    sngValor = rsConfig.Fields("ValorMinimo").Value / intOriginalDP
                    If sngValor < nUpDowIndMin.Minimum Then
                        nUpDowIndMin.Value = nUpDowIndMin.Minimum
                    Else
                        nUpDowIndMin.Value = sngValor
                    End If
                Else
                    If (sObjBussinesWUI101.GetIndMin(fintCanal) And 32768) = 32768 Then
                        nUpDowIndMin.Value = -1 * (65536 - sObjBussinesWUI101.GetIndMin(fintCanal))
                    Else
                        nUpDowIndMin.Value = sObjBussinesWUI101.GetIndMin(fintCanal)
                    End If
                End If

                nUpDowIndMin.DecimalPlaces = intSetDecimalPlace

            End If

            ' Alterable types unlock the limits, decimal point and offset. Fixed types lock the
            ' first three, and lock the offset only for types 14 and 15.
            If rsConfig.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                If rsConfig.Fields("TipoSensor").Value = 14 Or rsConfig.Fields("TipoSensor").Value = 15 Then 'Corrente 0/4 à 20 mA
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If
            ' Types 15 and 17 disable both alarm groups; every other type enables them.
            If rsConfig.Fields("TipoSensor").Value = 15 Or rsConfig.Fields("TipoSensor").Value = 17 Then 'Corrente 0/4 à 20 mA ou tensão 0 ... 3V.
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If
        Else
            ' The message text comes from string index 224 offset by gintLanguage.
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If
        ' Reached on both paths, so the recordset is always closed after the lookup.
        rsConfig.Close()
    End Sub
End Class
