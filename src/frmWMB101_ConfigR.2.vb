Option Compare Text

Imports DAO.DBEngine
Imports DAO.Database
Imports DAO.QueryDef
Imports DAO.TableDef
Imports DAO.Recordset
Imports DAO.Containers

Partial Public Class frmWMB101_ConfigR

    ''' <summary>
    ''' The arrays have upper bound 1, and only element 1 is used. It links the single alarm group
    ''' to the index-based code.
    ''' </summary>
    Private fcmbCondAlarme(1) As System.Windows.Forms.ComboBox
    Private fUpDowHisterese(1) As System.Windows.Forms.NumericUpDown
    Private fUpDowTEspera(1) As System.Windows.Forms.NumericUpDown
    Private fUpDowSetPoint(1) As System.Windows.Forms.NumericUpDown
    Private foptFuncReleSaidaAlarme As New System.Collections.ArrayList

    Private Sub frmWMB101_ConfigR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Builds the form as an MDI child of frmMain and shows frmMain first.
    ''' </summary>
    Sub New()
        'utilizando relé de saída em modo OU, modos de valor de segurança

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()
        MdiParent = frmMain
        Call frmMain.Show()

        ' Inclua quaisquer inicializações após a chamada a InitializeComponent().
        fcmbCondAlarme(1) = cmbAlarme1

        fUpDowHisterese(1) = nUpDowHisterese1

        fUpDowTEspera(1) = nUpDowTEspera1

        fUpDowSetPoint(1) = nUpDowSetPoint1

        ' Lists must be filled from Constante.mdb before the stored values are selected from
        ' Trab.mdb, because SelectedIndex needs the items present.
        Call FunBlnInicializaWMB101()
        If FunBlnUpdateControlsWMB101() = False Then MsgBox("Não foi possível carregar a configuração!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

    End Sub

    ''' <summary>
    ''' Shows the device's auto/manual state. Only bit 0 of the status word is read, with 1 meaning
    ''' manual. Only manual mode enables the analog output value group; the other bits are ignored.
    ''' </summary>
    Public Sub Sub_AtualizaInfAutoManual(ByVal pintSTA As Integer)

        Dim auxByte As Byte

        auxByte = pintSTA And &H1

        If auxByte = &H1 Then

            lblStatusAutoManual.Text = "Manual"
            gbAjustaSaidaAnalogica.Enabled = True

        ElseIf auxByte = 0 Then

            lblStatusAutoManual.Text = "Automático"
            gbAjustaSaidaAnalogica.Enabled = False

        End If

    End Sub


    ''' <summary>
    ''' Fills the type, decimal point and alarm condition lists. An exception ends the fill at that
    ''' point, and the lists after it keep their previous items.
    ''' </summary>
    Private Function FunBlnInicializaWMB101() As Boolean

        Dim curRecordset As OleDb.OleDbDataReader = Nothing
        Dim conTmp As New OleDb.OleDbConnection
        Dim comTmp As New OleDb.OleDbCommand

        Try

            Dim auxStr As String = GetStrings(392 + gintLanguage)
            Dim strSql As String = Nothing

            With conTmp
                '
                .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & "Data Source = " & gstrAppPathDB & "Constante.mdb"
                '
                Select Case .State
                    Case ConnectionState.Closed : .Open()
                    Case ConnectionState.Open
                End Select
                comTmp.Connection = conTmp
            End With

            Dim gintID As Integer = 0
            Dim gstrRedeName As String = ""
            Call Sub_GetIDandNomeEqui(gintID, gstrRedeName)

            'carrega tabela de Tipo de Sensor de entrada
            strSql = "SELECT * FROM [WMB101_TEntrada] ORDER BY Index ASC ;"
            comTmp.CommandText = strSql

            curRecordset = comTmp.ExecuteReader

            cmbEnTipoSensor.Items.Clear()
            ' The list position is what gets saved as TE0, so rows are read in Index order and
            ' null Tipo rows are skipped. Adding, removing or reordering rows changes what stored
            ' numbers mean. This also replaces the items set in the designer.
            Do While curRecordset.Read

                If Not IsDBNull(curRecordset("Tipo")) Then cmbEnTipoSensor.Items.Add(curRecordset("Tipo"))

            Loop
            curRecordset.Close()

            'carrega tabela de Tipo de Sensor de saída
            strSql = "SELECT * FROM [WMB101_TSaida] ORDER BY Index ASC ;"
            comTmp.CommandText = strSql

            curRecordset = comTmp.ExecuteReader

            cmbOutTipoSensor.Items.Clear()
            Do While curRecordset.Read

                If Not IsDBNull(curRecordset("Tipo")) Then cmbOutTipoSensor.Items.Add(curRecordset("Tipo"))

            Loop
            curRecordset.Close()

            'carrega tabela de Pontos decimais
            cmbEnPontoDecimal.Items.Clear()
            cmbOutPontoDecimal.Items.Clear()

            strSql = "SELECT * FROM Ponto_Decimal ; "
            comTmp.CommandText = strSql

            curRecordset = comTmp.ExecuteReader
            cmbEnPontoDecimal.Items.Clear()
            ' Both decimal-point combos are filled from the same reader in the same order, so PDCI
            ' and PDCO share one index scale.
            Do While curRecordset.Read
                If Not IsDBNull(curRecordset("Formato")) Then
                    cmbEnPontoDecimal.Items.Add(curRecordset("Formato"))
                    cmbOutPontoDecimal.Items.Add(curRecordset("Formato"))
                End If
            Loop
            curRecordset.Close()

            'carrega tabela de Alarmes
            strSql = "SELECT * FROM CAlarme ; "
            comTmp.CommandText = strSql
            fcmbCondAlarme(1).Items.Clear()

            curRecordset = comTmp.ExecuteReader

            Do While curRecordset.Read
                ' The column name is "CondAlarme" followed by the language string from GetStrings,
                ' so CAlarme needs one such column for each language in use.
                If Not IsDBNull(curRecordset("CondAlarme" & auxStr)) Then

                    fcmbCondAlarme(1).Items.Add(curRecordset("CondAlarme" & auxStr))

                End If
            Loop
            curRecordset.Close()

            conTmp.Close()
            conTmp.Dispose()
            comTmp.Dispose()

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Function

        Finally
            If curRecordset IsNot Nothing Then curRecordset.Close()
            comTmp.Dispose()
            conTmp.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Loads each setting from WMB101_Config in Trab.mdb by its mnemonic. A result of -1 is treated
    ''' as no record, and a default is shown: 1000 for IHCI, 500 for SEG, 0 or the first item for
    ''' most others.
    ''' </summary>
    Public Function FunBlnUpdateControlsWMB101() As Boolean

        Dim strSql As String = Nothing
        Dim auxSingle As Single = 0

        FunBlnUpdateControlsWMB101 = True

        ' Any exception not caught locally jumps to the final catch, which returns False. Every
        ' setting after the failing one keeps its previous display, so the order of these blocks
        ' decides what still gets loaded.
        Try

            'seleciona o tipo de sensor de entrada

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'TE0' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then
                ' TE0 holds a list position, not a type code. It only keeps its meaning while
                ' WMB101_TEntrada keeps its row order and null Tipo rows. An index beyond the list
                ' throws and ends loading.
                cmbEnTipoSensor.SelectedIndex = CInt(auxSingle)
            Else
                cmbEnTipoSensor.SelectedIndex = 0
            End If

            'seleciona o tipo de sensor de saída

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'TIS' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then
                cmbOutTipoSensor.SelectedIndex = CInt(auxSingle)
            Else
                cmbOutTipoSensor.SelectedIndex = 0
            End If

            'seleciona o tipo de OffSet
            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'OFS' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then
                'acerta a variável caso esteja negativo
                If auxSingle > 32768 Then
                    ' The stored value is a 16-bit word, and values above 32768 are read as two's
                    ' complement negatives. Example: 65436 gives -(65536 - 65436) = -100. The same
                    ' mapping is used for every signed field below.
                    nUpDowEnOffSet.Value = -1 * (65536 - auxSingle)
                Else
                    ' Assigning a number outside the control's Minimum..Maximum throws, and this
                    ' catch shows 0 instead. The negative branch above has no such guard, so an
                    ' out-of-range negative reaches the outer catch.
                    Try
                        nUpDowEnOffSet.Value = auxSingle
                    Catch ex As Exception
                        nUpDowEnOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowEnOffSet.Value = 0
            End If

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'PDCI' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then
                ' Setting SelectedIndex raises cmbPontoDecimal_SelectedIndexChanged while
                ' fintEnPDecimal still holds its old value. For any other index, the handler
                ' rescales the limits before IHCI and ILCI are loaded below.
                cmbEnPontoDecimal.SelectedIndex = auxSingle
                fintEnPDecimal = auxSingle
            Else
                cmbEnPontoDecimal.SelectedIndex = 0
                fintEnPDecimal = 0
            End If

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'PDCO' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then
                cmbOutPontoDecimal.SelectedIndex = auxSingle
                fintOutPDecimal = auxSingle
            Else
                cmbOutPontoDecimal.SelectedIndex = 0
                fintOutPDecimal = 0
            End If

            'EN ind max

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'IHCI' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then
                'acerta a variável caso esteja negativo
                If auxSingle > 32768 Then
                    nUpDowEnIndMax.Value = -1 * (65536 - auxSingle)
                Else
                    Try
                        nUpDowEnIndMax.Value = auxSingle
                    Catch ex As Exception
                        nUpDowEnIndMax.Value = 0
                    End Try
                End If
            Else
                nUpDowEnIndMax.Value = 1000
            End If

            'out ind max

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'IHCO' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then
                'acerta a variável caso esteja negativo
                If auxSingle > 32768 Then
                    nUpDowOutIndMax.Value = -1 * (65536 - auxSingle)
                Else
                    Try
                        nUpDowOutIndMax.Value = auxSingle
                    Catch ex As Exception
                        nUpDowOutIndMax.Value = 0
                    End Try
                End If
            Else
                nUpDowOutIndMax.Value = 0
            End If

            'EN ind min

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'ILCI' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then
                'acerta a variável caso esteja negativo
                If auxSingle > 32768 Then
                    nUpDowEnIndMin.Value = -1 * (65536 - auxSingle)
                Else
                    Try
                        nUpDowEnIndMin.Value = auxSingle
                    Catch ex As Exception
                        nUpDowEnIndMin.Value = 0
                    End Try
                End If
            Else
                nUpDowEnIndMin.Value = 0
            End If

            'out ind min

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'ILCO' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then
                'acerta a variável caso esteja negativo
                If auxSingle > 32768 Then
                    nUpDowOutIndMin.Value = -1 * (65536 - auxSingle)
                Else
                    Try
                        nUpDowOutIndMin.Value = auxSingle
                    Catch ex As Exception
                        nUpDowOutIndMin.Value = 0
                    End Try
                End If
            Else
                nUpDowOutIndMin.Value = 0
            End If

            'CAS Condicção de alarme sensor

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'CAS' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then

                Dim intTmp1 As Integer = 0
                Dim intTmp2 As Integer = 0
                Dim intTmp3 As Integer = 0

                ' When the firmware version is read, the manual-mode option stays enabled whatever
                ' CAS holds. Otherwise, intTmp2 of 3 or more enables it, and a lower value forces
                ' Valor Entrada and uses CAS without masking.
                If FunGetFirmwareVersion(intTmp1, intTmp2, intTmp3) Then
                    'caso tenha conseguido identificar a versão do firmware...

                    'Modo Manual Disponitbilizado nas versões 3.0 para cima no firmware
                    optValorModoManual.Enabled = True
                    ' Bit &H10 of CAS marks the alarm as tied to the manual-mode value, and the
                    ' low four bits hold the condition index. Example: 19 (&H13) selects manual
                    ' mode with condition 3.
                    If (CLng(auxSingle) And &H10) = &H10 Then
                        optValorModoManual.Enabled = True
                        optValorModoManual.Checked = True
                        ' The flag is stripped before the value is used as a list index.
                        auxSingle = CLng(auxSingle) And &HF
                    Else
                        optValorEntrada.Checked = True
                        optValorModoManual.Enabled = True
                    End If
                    fcmbCondAlarme(1).SelectedIndex = auxSingle

                Else
                    'Caso não, se a versão for 3 ou maior

                    If intTmp2 >= 3 Then

                        If (CLng(auxSingle) And &H10) = &H10 Then
                            optValorModoManual.Enabled = True
                            optValorModoManual.Checked = True
                            auxSingle = CLng(auxSingle) And &HF
                        Else
                            optValorEntrada.Checked = True
                            optValorModoManual.Enabled = True
                        End If
                        fcmbCondAlarme(1).SelectedIndex = auxSingle
                    Else
                        'Caso não, se a versão menor que 3
                        fcmbCondAlarme(1).SelectedIndex = auxSingle
                        optValorEntrada.Checked = True
                        optValorModoManual.Enabled = False
                    End If

                End If

            Else
                fcmbCondAlarme(1).SelectedIndex = 0
                optValorEntrada.Checked = True
            End If

            'HIS Histerese do sensor

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'HIS' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then

                If auxSingle > 32768 Then
                    nUpDowHisterese1.Value = -1 * (65536 - auxSingle)
                Else
                    Try
                        nUpDowHisterese1.Value = auxSingle
                    Catch ex As Exception
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
            Else
                nUpDowHisterese1.Value = 0
            End If

            'TEA Tempo de espera do alarme

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'TEA' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then
                If auxSingle > 32768 Then
                    nUpDowTEspera1.Value = -1 * (65536 - auxSingle)
                Else
                    Try
                        nUpDowTEspera1.Value = auxSingle
                    Catch ex As Exception
                        nUpDowTEspera1.Value = 0
                    End Try
                End If

            Else
                nUpDowTEspera1.Value = 0
            End If

            'ponto de ativação do alarme relativo ao setpoint. Setpoint tem offset! SET POINT

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'SPA' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then
                If auxSingle > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - auxSingle)
                Else
                    Try
                        nUpDowSetPoint1.Value = auxSingle
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                    End Try
                End If
            Else
                nUpDowSetPoint1.Value = 0

            End If

            'CED Configuração da condição da entrada digital

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'CED' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then

                ' In CED, bit 0 selects PNP and bit 1 inverts the logic, giving 0 to 3. Values
                ' above 3 leave the controls as they are.
                If auxSingle = 0 Then
                    'NPN
                    optDigInNPN.Checked = True
                    chkInvLogicInDig.Checked = False

                ElseIf auxSingle = 1 Then
                    'PNP
                    optDigInPNP.Checked = True
                    chkInvLogicInDig.Checked = False

                ElseIf auxSingle = 2 Then
                    'NPN invertido
                    optDigInNPN.Checked = True
                    chkInvLogicInDig.Checked = True

                ElseIf auxSingle = 3 Then
                    'PNP invertido
                    optDigInPNP.Checked = True
                    chkInvLogicInDig.Checked = True

                End If
            Else
                optDigInNPN.Checked = True
            End If

            'CSC Condição do Valor de Segurança

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'CSC' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            ' There is no -1 check here. A missing CSC record falls to the last branch, as does
            ' any value other than 0 or 1.
            If auxSingle = 0 Then
                optVSAssEntDig.Checked = True 'associado somente a entrada digital
            ElseIf auxSingle = 1 Then
                optVSAssValForaFaixa.Checked = True 'somente a valores de entrada fora da faixa
            Else
                optVSAssEntradaOuValForaFaixa.Checked = True 'Associado a entrada digital ou a valores fora de faixa
            End If

            'RAP Rampa de Acionamento do Valor de Segurança

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'RAP' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If Not auxSingle = -1 Then
                If auxSingle = 0 Then
                    optVSegSemRampa.Checked = True
                    nUDVSegComRampa.Enabled = False
                Else
                    optVSegComRampa.Checked = True
                    nUDVSegComRampa.Enabled = True
                    ' RAP is stored in hundredths of an increment per millisecond. Example: 25
                    ' shows as 0.25.
                    auxSingle = auxSingle / 100
                    nUDVSegComRampa.Value = auxSingle
                End If
            Else
                optVSegComRampa.Checked = True
                nUDVSegComRampa.Enabled = True
                nUDVSegComRampa.Value = nUDVSegComRampa.Minimum
            End If

            'SEG Valor de Segurança

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'SEG' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then

                'acerta a variável caso esteja negativo
                If auxSingle > 32768 Then
                    nUDValorSeg.Value = -1 * (65536 - auxSingle)
                Else
                    Try
                        nUDValorSeg.Value = auxSingle
                    Catch ex As Exception
                        nUDValorSeg.Value = 0
                    End Try

                End If
                nUDValorSeg.BackColor = Color.White
            Else
                ' A missing SEG shows 500 on a red background so the default stands out. A found
                ' value resets the colour to white.
                nUDValorSeg.Value = 500
                nUDValorSeg.BackColor = Color.Red
            End If


            'FRA Funções Relé de Saída de Alarme

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'FRA' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then

                chkReleSaida_ModManual.Checked = False
                chkReleSaida_ValSeg.Checked = False
                chkReleSaida_VSetPoint.Checked = False
                chkSaidaRele_EntDig.Checked = False

                'verifica primeiro se alguma funcionalidade do relé de saída está sendo utilizada para setar toda a parte de
                'FrameSaidaRele e habilitar/desabilitar
                If auxSingle < 15 Then
                    ' FRA codes 0 to 14 are OR combinations of the four relay flags. 15 ties the
                    ' relay to Modbus commands, and any higher value ties it to the setpoint in
                    ' manual mode. FunBlnSalvarConfigDB_WMB101 writes 16 for that last case.
                    optReleSaidaOU.Checked = True
                    gbReleSaida_FunOU.Enabled = True
                    'decide entao em qual(is) funcao lógica(s) ele esta sendo usado

                    If auxSingle = 0 Then
                        'Apenas Entrada Digital
                        chkSaidaRele_EntDig.Checked = True
                    ElseIf auxSingle = 1 Then
                        'Apenas Valor de Seg
                        chkReleSaida_ValSeg.Checked = True
                    ElseIf auxSingle = 2 Then
                        'Apenas Valor mod manual
                        chkReleSaida_ModManual.Checked = True
                    ElseIf auxSingle = 3 Then
                        'Apenas Valor SetPoint
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf auxSingle = 4 Then
                        'entradadig ou valor de seguracna
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ValSeg.Checked = True
                    ElseIf auxSingle = 5 Then
                        'entrada dig ou mod manual
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ModManual.Checked = True
                    ElseIf auxSingle = 6 Then
                        'entrada dig ou valor setPoint
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf auxSingle = 7 Then
                        'Valor de seg ou mod manual
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_ModManual.Checked = True
                    ElseIf auxSingle = 8 Then
                        'Valor de seg ou valsetpoint
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf auxSingle = 9 Then
                        'mod manual ou valsetpoint
                        chkReleSaida_ModManual.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf auxSingle = 10 Then
                        'entrada dig ou valor seg ou mod manual
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_ModManual.Checked = True
                    ElseIf auxSingle = 11 Then
                        'entrada dig ou valor seg ou setpoint
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf auxSingle = 12 Then
                        'entrada digital ou mod manual ou setpoint
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ModManual.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf auxSingle = 13 Then
                        'valor seg ou modo manual ou setpoint
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_ModManual.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf auxSingle = 14 Then
                        'Todos estão sendo utulizados como condição para acionar o rele de saída de alarme
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_ModManual.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    End If
                ElseIf auxSingle = 15 Then
                    'o rele está associado a uma variável modbus para acionamento
                    optAssCmdModbus.Checked = True
                    gbReleSaida_FunOU.Enabled = False
                Else
                    'assocido ao setpoint - para ser utilizado com o ASP
                    optAssSetPointManual.Checked = True
                    gbReleSaida_FunOU.Enabled = False

                End If

            End If

            'ENC Sensitividade do encorder

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'ENC' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then
                ' The TrackBar accepts 0 to 1000. A stored value outside that range throws and
                ' ends loading through the outer catch.
                trkSensEncorder.Value = auxSingle

            Else
                'se a informação não foi localizada preenche o TrackBar com 0
                trkSensEncorder.Value = 0
            End If
            ' The label is set after both branches so it always matches the bar.
            lblSensEncorder.Text = trkSensEncorder.Value & " un"

            'STA - Auto/Manual no modo AUTO?MANUAL

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'STA' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then
                'a variável contendo a informação de auto/manual existe... armazena o valor
                Dim auxByte As Byte = CLng(auxSingle) And &H1

                If auxByte = &H1 Then
                    optManual.Checked = True
                    lblStatusAutoManual.Text = "Manual"
                    gbAjustaSaidaAnalogica.Enabled = True
                ElseIf auxByte = 0 Then
                    optAuto.Checked = True
                    lblStatusAutoManual.Text = "Automático"
                    gbAjustaSaidaAnalogica.Enabled = False
                End If
            End If

            'FNA 'função a ser executada para o valor da saída na mudança de automático para manual

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'FNA' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            ' Only 0 and 1 select an option. A missing record (-1) leaves both options as they
            ' were.
            If auxSingle = 0 Then
                optVSeguranca.Checked = True
            ElseIf auxSingle = 1 Then
                optVEntradaAnalogica.Checked = True
            End If

            'VSAR Valor da saída analógica em modo manual

            strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'VSAR' ;"
            auxSingle = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            If Not auxSingle = -1 Then
                ' VSAR is loaded without sign mapping. The designer allows 0 to 1000, and a value
                ' outside that range reaches the outer catch.
                nUDValorSaidaAnalogica.Value = auxSingle
            Else
                nUDValorSaidaAnalogica.Value = 0
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub gbAlarme1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSair.Click

        Call FunBlnSalvarConfigDB_WMB101()
        Me.Close()

    End Sub


    ''' <summary>
    ''' Writes every setting even if an earlier write fails. A write counts as failed when it
    ''' returns 0 or less, and all failures are reported by one message box at the end.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_WMB101() As Boolean

        ' auxSingle is reused by every step, and some steps assign it only inside If branches. A
        ' step whose branches all miss therefore writes the previous step's value.
        Dim auxSingle As Single = 0
        Dim blnTudoOK As Boolean = True

        auxSingle = cmbEnTipoSensor.SelectedIndex
        If Not MDBFunInt_UpdateConfigWMB101("TE0", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        auxSingle = cmbOutTipoSensor.SelectedIndex
        If Not MDBFunInt_UpdateConfigWMB101("TIS", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        auxSingle = cmbEnPontoDecimal.SelectedIndex
        Dim intEnn As Integer = auxSingle

        If Not MDBFunInt_UpdateConfigWMB101("PDCI", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        auxSingle = cmbOutPontoDecimal.SelectedIndex
        Dim intOutn As Integer = auxSingle

        If Not MDBFunInt_UpdateConfigWMB101("PDCO", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        ' Rounding uses the input decimal count and rounds halves to even: with 2 decimals, 12.345
        ' becomes 12.34. The fraction is passed on as is, not scaled up to an integer.
        auxSingle = Math.Round(nUpDowEnOffSet.Value, intEnn)
        ' This is the inverse of the load mapping: a negative is stored as 65536 minus its
        ' magnitude, so -100 becomes 65436.
        If auxSingle < 0 Then auxSingle = 65536 - (auxSingle * -1)
        If Not MDBFunInt_UpdateConfigWMB101("OFS", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        auxSingle = Math.Round(nUpDowEnIndMax.Value, intEnn)
        If auxSingle < 0 Then auxSingle = 65536 - (auxSingle * -1)
        If Not MDBFunInt_UpdateConfigWMB101("IHCI", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        ' Output scales round with the output decimal count, and input scales with the input
        ' count.
        auxSingle = Math.Round(nUpDowOutIndMax.Value, intOutn)
        If auxSingle < 0 Then auxSingle = 65536 - (auxSingle * -1)
        If Not MDBFunInt_UpdateConfigWMB101("IHCO", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        auxSingle = Math.Round(nUpDowEnIndMin.Value, intEnn)
        If auxSingle < 0 Then auxSingle = 65536 - (auxSingle * -1)
        If Not MDBFunInt_UpdateConfigWMB101("ILCI", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        auxSingle = Math.Round(nUpDowOutIndMin.Value, intOutn)
        If auxSingle < 0 Then auxSingle = 65536 - (auxSingle * -1)
        If Not MDBFunInt_UpdateConfigWMB101("ILCO", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        auxSingle = fcmbCondAlarme(1).SelectedIndex

        'se a opção de valor "Setpoint Modo Manual" estiver selecionada, adiciona o bit correspondente
        If optValorModoManual.Checked = True Then
            ' This puts back the &H10 flag that the load step strips. Example: condition 2 with
            ' manual mode saves 18.
            auxSingle = CLng(auxSingle) Or &H10
        End If

        If Not MDBFunInt_UpdateConfigWMB101("CAS", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        'Send Hist_Gapeada

        auxSingle = Math.Round(fUpDowHisterese(1).Value, intEnn)

        If auxSingle < 0 Then auxSingle = 65536 - (auxSingle * -1)
        If Not MDBFunInt_UpdateConfigWMB101("HIS", auxSingle) > 0 Then
            blnTudoOK = False
        End If


        'Send Tempo de Espera Alarme

        auxSingle = fUpDowTEspera(1).Value
        ' The wait time is passed unchanged. The designer limits it to 0 to 10, so no sign mapping
        ' is needed.
        If Not MDBFunInt_UpdateConfigWMB101("TEA", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        'Send setpoint Alarme

        auxSingle = Math.Round(fUpDowSetPoint(1).Value, intEnn)
        If auxSingle < 0 Then auxSingle = 65536 - (auxSingle * -1)

        If Not MDBFunInt_UpdateConfigWMB101("SPA", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        'Send CED - Condição da Entrada Digital

        If optDigInNPN.Checked And chkInvLogicInDig.Checked = False Then
            'se é NPN não invertido
            auxSingle = 0
        ElseIf optDigInPNP.Checked And chkInvLogicInDig.Checked = False Then
            'se é PNP nao invertido
            auxSingle = 1
        ElseIf optDigInNPN.Checked And chkInvLogicInDig.Checked = True Then
            'se é NPN invertido
            auxSingle = 2
        ElseIf optDigInPNP.Checked And chkInvLogicInDig.Checked = True Then
            'se é PNP invertido
            auxSingle = 3
        End If

        ' Same 0 to 3 encoding as the load step.
        If Not MDBFunInt_UpdateConfigWMB101("CED", auxSingle) > 0 Then
            blnTudoOK = False
        End If


        'Send CSC

        If optVSAssEntDig.Checked Then
            auxSingle = 0
        ElseIf optVSAssValForaFaixa.Checked Then
            auxSingle = 1
        ElseIf optVSAssEntradaOuValForaFaixa.Checked Then
            auxSingle = 2
        End If

        If Not MDBFunInt_UpdateConfigWMB101("CSC", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        'Send RAP

        If optVSegSemRampa.Checked Then
            auxSingle = 0
        Else
            ' This is the inverse of the load step: 0.25 is saved as 25. 0 is reserved for Sem
            ' Rampa, so the ramp value itself is never saved as 0 here unless the control holds 0.
            auxSingle = nUDVSegComRampa.Value * 100
        End If

        If Not MDBFunInt_UpdateConfigWMB101("RAP", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        'SEG valor de segurança
        If nUDValorSeg.Value < 0 Then
            auxSingle = 65536 - (nUDValorSeg.Value * -1)
        Else
            auxSingle = nUDValorSeg.Value
        End If
        If Not MDBFunInt_UpdateConfigWMB101("SEG", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        'Send FRA

        'acerta a não ser que optSaidaRele_1 = true, todas as outras condições devem estar falsas
        'verifica primeiro qual opção foi selecionada para saber a condição em que as configurações dos CheckBoxes desta opção
        'serão enviadas
        If chkSaidaRele_EntDig.Checked = False And chkReleSaida_ValSeg.Checked = False And _
            chkReleSaida_ModManual.Checked = False And chkReleSaida_VSetPoint.Checked = False Then

            ' 15 and 16 are chosen only when all four OR flags are clear. The CheckedChanged
            ' handlers of optAssCmdModbus and optAssSetPointManual clear them to keep this true.
            If optAssCmdModbus.Checked Then
                auxSingle = 15
            ElseIf optAssSetPointManual.Checked Then
                auxSingle = 16
            End If

        End If
        ' Each test below overwrites the one before it, so the last test that matches wins. That
        ' is why single flags come first, then pairs, then triples, then all four. Example: with
        ' digital input and safety value checked, auxSingle becomes 0, then 1, then 4, and 4 is
        ' kept. Keep this order when adding a flag, and keep the codes matching the load table in
        ' FunBlnUpdateControlsWMB101.
        If optReleSaidaOU.Checked Then
            'pode ser um misto de condições, onde as condições podem ser somadas nas configurações a seguir
            auxSingle = -1

            If chkSaidaRele_EntDig.Checked Then
                auxSingle = 0
            End If
            If chkReleSaida_ValSeg.Checked Then
                auxSingle = 1
            End If
            If chkReleSaida_ModManual.Checked Then
                auxSingle = 2
            End If
            If chkReleSaida_VSetPoint.Checked Then
                auxSingle = 3
            End If
            'combinações possíveis - total de 2^4 combinações
            If chkSaidaRele_EntDig.Checked And chkReleSaida_ValSeg.Checked Then
                auxSingle = 4
            End If
            If chkSaidaRele_EntDig.Checked And chkReleSaida_ModManual.Checked Then
                auxSingle = 5
            End If
            If chkSaidaRele_EntDig.Checked And chkReleSaida_VSetPoint.Checked Then
                auxSingle = 6

            End If
            If chkReleSaida_ValSeg.Checked And chkReleSaida_ModManual.Checked Then
                auxSingle = 7
            End If
            If chkReleSaida_ValSeg.Checked And chkReleSaida_VSetPoint.Checked Then
                auxSingle = 8
            End If
            If chkReleSaida_ModManual.Checked And chkReleSaida_VSetPoint.Checked Then
                auxSingle = 9
            End If
            If chkSaidaRele_EntDig.Checked And chkReleSaida_ValSeg.Checked And chkReleSaida_ModManual.Checked Then
                auxSingle = 10
            End If
            If chkSaidaRele_EntDig.Checked And chkReleSaida_ValSeg.Checked And chkReleSaida_VSetPoint.Checked Then
                auxSingle = 11
            End If
            If chkSaidaRele_EntDig.Checked And chkReleSaida_ModManual.Checked And chkReleSaida_VSetPoint.Checked Then
                auxSingle = 12
            End If
            If chkReleSaida_ValSeg.Checked And chkReleSaida_ModManual.Checked And chkReleSaida_VSetPoint.Checked Then
                auxSingle = 13
            End If
            If chkSaidaRele_EntDig.Checked And chkReleSaida_ValSeg.Checked And _
                chkReleSaida_ModManual.Checked And chkReleSaida_VSetPoint.Checked Then
                auxSingle = 14
            End If
        End If

        If auxSingle = -1 Then
            blnTudoOK = False
        ElseIf Not MDBFunInt_UpdateConfigWMB101("FRA", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        'ENC_Encoder Sensibility

        auxSingle = trkSensEncorder.Value

        If Not MDBFunInt_UpdateConfigWMB101("ENC", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        'envia a informação sobre modo auto/manual

        If optAuto.Checked Then
            ' AMR uses 2 for auto and 1 for manual, the same values cmdSendCmdAutoManual_Click
            ' sends. STA reports manual as bit 0 instead.
            auxSingle = 2
        ElseIf optManual.Checked Then
            auxSingle = 1
        End If

        'não se escreve no sta pois este é um comando associado à solução, e não o valor
        'default em modo auto/manual
        If Not MDBFunInt_UpdateConfigWMB101("AMR", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        If optVSeguranca.Checked Then
            auxSingle = 0
        ElseIf optVEntradaAnalogica.Checked Then
            auxSingle = 1
        End If
        If Not MDBFunInt_UpdateConfigWMB101("FNA", auxSingle) > 0 Then
            blnTudoOK = False
        End If

        If Not blnTudoOK Then
            MsgBox("Não foi possível atualizar a configuração!", MsgBoxStyle.Critical)
            Return False

        Else
            Return True
        End If

    End Function


    Private Sub optVSegSemRampa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optVSegSemRampa.CheckedChanged

        ' Com Rampa needs no handler of its own: when Sem Rampa is unchecked, the ramp value is
        ' enabled here.
        If optVSegSemRampa.Checked Then
            nUDVSegComRampa.Enabled = False
        Else
            nUDVSegComRampa.Enabled = True
        End If

    End Sub


    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEnTipoSensor.SelectedIndexChanged

    End Sub


    Private Sub cmdSair_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdSair.KeyPress

        e.KeyChar = ""

    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEnPontoDecimal.KeyPress

        e.KeyChar = ""

    End Sub

    Private Sub Sub_HabilitaIndMinEIndMax_WMB101_EN()

        Dim intID As Integer = 0, strNome As String = ""

        Call Sub_GetIDandNomeEqui(intID, strNome)

        Dim curRecordset As DAO.Recordset
        Dim intaux As Integer = cmbEnTipoSensor.SelectedIndex
        Dim strSQL As String = ""


        'define tipo de base de leitura
        strSQL = "SELECT * FROM [WMB101_TEntrada] WHERE Index = " & intaux & ";"


        curRecordset = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not curRecordset.EOF Then
            If IsDBNull(curRecordset.Fields("IndMax").Value) Then
                curRecordset.Close()
                Exit Sub
            Else
                Dim intauxEnIndMax As Integer = curRecordset.Fields("IndMax").Value
            End If

            If IsDBNull(curRecordset.Fields("IndMin").Value) Then
                curRecordset.Close()
                Exit Sub
            Else
                Dim intauxEnIndMin As Integer = curRecordset.Fields("IndMin").Value
            End If


            Dim intAux1 As Integer = 0
            Dim intAux2 As Integer = 0


            ' Limits are 30000 divided by ten for each decimal place (30000, 3000, 300, 30).
            ' Multiplied back by 10 to the decimal count, they never pass ±30000. Example: 300
            ' with two decimals is 30000.
            Select Case cmbEnPontoDecimal.SelectedIndex
                Case 0 'UN
                    'Limita o número que serão usados e entrada a numeros menores que 99 +- 7%
                    nUpDowEnIndMax.Maximum = 30000
                    nUpDowEnIndMax.Minimum = -30000
                    nUpDowEnIndMin.Maximum = 30000
                    nUpDowEnIndMin.Minimum = -30000
                    'Inicializa as variáveis para a divisão a seguir
                    intAux2 = 0
                    intAux1 = 1
                Case 1 'Dz
                    'Limita o número que serão usados e entrada a numeros menores que 999
                    nUpDowEnIndMax.Maximum = 3000
                    nUpDowEnIndMax.Minimum = -3000
                    nUpDowEnIndMin.Maximum = 3000
                    nUpDowEnIndMin.Minimum = -3000
                    'Incializa as variáveis para a divisão a seguir
                    intAux2 = 1
                    intAux1 = 10
                Case 2 'Ct
                    'Limita o número que serão usados e entrada a numeros menores que 9999
                    nUpDowEnIndMax.Maximum = 300
                    nUpDowEnIndMax.Minimum = -300
                    nUpDowEnIndMin.Maximum = 300
                    nUpDowEnIndMin.Minimum = -300
                    'Inicializa as variáveis para a divisão a seguir
                    intAux2 = 2
                    intAux1 = 100

                Case 3 'Ml
                    'Limita o número que serão usados e entrada a numeros menores que 99999
                    nUpDowEnIndMax.Maximum = 30
                    nUpDowEnIndMax.Minimum = -30
                    nUpDowEnIndMin.Maximum = 30
                    nUpDowEnIndMin.Minimum = -30
                    'Inicializa as variáveis para a divisão a seguir
                    intAux2 = 3
                    intAux1 = 1000
                Case Else
                    'apenas para evitar que a var intAux1 fique sem valor, no caso de uma excessão!
                    intAux1 = 1
            End Select
            'o auxsinlge apenas é utilizado como intermediário... vai buscar o IndMax dividido
            Dim auxSingle As Single = 0


            If Not IsDBNull(curRecordset.Fields("VMax").Value) Then
                'Vmax divided for N. something like that...
                auxSingle = curRecordset.Fields("VMax").Value / intAux1
                If auxSingle > nUpDowEnIndMax.Maximum Then
                    nUpDowEnIndMax.Value = nUpDowEnIndMax.Maximum
                Else
                    nUpDowEnIndMax.Value = auxSingle

                End If

            End If
            nUpDowEnIndMax.DecimalPlaces = intAux2


            If Not IsDBNull(curRecordset.Fields("VMin").Value) Then
                'Vmin divided for N. something like that...
                auxSingle = curRecordset.Fields("VMin").Value / intAux1
                If auxSingle < nUpDowEnIndMin.Minimum Then
                    nUpDowEnIndMin.Value = nUpDowEnIndMin.Minimum

                Else
                    nUpDowEnIndMin.Value = auxSingle

                End If


            End If
            nUpDowEnIndMin.DecimalPlaces = intAux2

            If curRecordset.Fields("Index").Value = 5 Then
                'caso seja Outros, então não permite que o indmin e indmax sejam ativados
                nUpDowEnIndMin.Enabled = False
                nUpDowEnIndMax.Enabled = False
            Else
                nUpDowEnIndMin.Enabled = True
                nUpDowEnIndMax.Enabled = True

            End If
        Else
            ' This message appears when the selected type has no row in the table.
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)

        End If

        curRecordset.Close()


    End Sub

    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEnPontoDecimal.SelectedIndexChanged

        Dim strSql As String = ""
        Dim rs As dao.Recordset
        Dim intAux As Integer = 0


        Dim intMaxIndAtu As Integer = 0
        Dim intMinIndAtu As Integer = 0
        Dim sinAuxIncDec As Single = 0
        Dim intDecScl As Integer = 0
        Dim intAux1 As Integer = 0

        Dim gintID As Integer = 0
        Dim gstrRedeName As String = ""
        Call Sub_GetIDandNomeEqui(gintID, gstrRedeName)

        'carrega os maximos e minimos atuais
        If Not fintEnPDecimal = cmbEnPontoDecimal.SelectedIndex Then
            fintEnPDecimal = cmbEnPontoDecimal.SelectedIndex
            intAux = cmbEnTipoSensor.SelectedIndex

            ' Limits come from IndMax and IndMin of the WMB101_TEntrada row for the selected input
            ' type. A null in either exits without touching the controls. With no matching row,
            ' both limits stay 0.
            strSql = "SELECT * FROM [WMB101_TEntrada] WHERE Index = " & intAux & ";"
            rs = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then
                If IsDBNull(rs.Fields("IndMax").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    intMaxIndAtu = rs.Fields("IndMax").Value
                End If

                If IsDBNull(rs.Fields("IndMin").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    intMinIndAtu = rs.Fields("IndMin").Value
                End If
            End If


            rs.Close()
            Select Case cmbEnPontoDecimal.SelectedIndex
                Case 0 'UN
                    intAux1 = 1
                    ' `/` gives a Double that is rounded into the Integer, with halves going to
                    ' even. Example: IndMax 1000 with index 2 gives 10, step 0.01 and two
                    ' decimals. IndMax 25 with index 1 gives 2.
                    intMaxIndAtu = intMaxIndAtu / intAux1
                    intMinIndAtu = intMinIndAtu / intAux1
                    sinAuxIncDec = 1 / intAux1
                    intDecScl = 0

                Case 1 'Dz
                    intAux1 = 10
                    intMaxIndAtu = intMaxIndAtu / intAux1
                    intMinIndAtu = intMinIndAtu / intAux1
                    sinAuxIncDec = 1 / intAux1
                    intDecScl = 1


                Case 2 'Ct
                    intAux1 = 100
                    intMaxIndAtu = intMaxIndAtu / intAux1
                    intMinIndAtu = intMinIndAtu / intAux1
                    sinAuxIncDec = 1 / intAux1
                    intDecScl = 2

                Case 3 'Ml
                    intAux1 = 1000
                    intMaxIndAtu = intMaxIndAtu / intAux1
                    intMinIndAtu = intMinIndAtu / intAux1
                    sinAuxIncDec = 1 / intAux1
                    intDecScl = 3

            End Select


            'seta o valor máximo da unidade de engenharia do OFFSET

            If nUpDowEnOffSet.Value > intMaxIndAtu Or nUpDowEnOffSet.Value < intMinIndAtu Then
                ' An offset outside the new range is reset to 0 before the limits change.
                nUpDowEnOffSet.Value = 0
            End If
            nUpDowEnOffSet.Maximum = intMaxIndAtu

            'seta o valor mínimo da unidade de engenharia do OFFSET
            nUpDowEnOffSet.Minimum = intMinIndAtu
            nUpDowEnOffSet.Increment = sinAuxIncDec
            nUpDowEnOffSet.DecimalPlaces = intDecScl

            'seta o valor que será mostrado no valor máximo da unidade de engenharia
            If nUpDowEnIndMax.Value > intMaxIndAtu Or nUpDowEnIndMax.Value < intMinIndAtu Then
                ' An IndMax outside the new range is set to the new maximum before the limits
                ' change.
                nUpDowEnIndMax.Value = intMaxIndAtu
            End If
            nUpDowEnIndMax.Maximum = intMaxIndAtu
            'seta o valor mínimo da unidade de engenharia
            nUpDowEnIndMax.Minimum = intMinIndAtu
            nUpDowEnIndMax.Increment = sinAuxIncDec
            nUpDowEnIndMax.DecimalPlaces = intDecScl

            'seta o valor que será mostrado no valor máximo da unidade de engenharia
            If nUpDowEnIndMin.Value > intMaxIndAtu Or nUpDowEnIndMin.Value < intMinIndAtu Then
                ' An IndMin outside the new range is set to the new maximum before the limits
                ' change.
                nUpDowEnIndMin.Value = intMaxIndAtu
            End If
            nUpDowEnIndMin.Maximum = intMaxIndAtu
            'seta o valor mínimo da unidade de engenharia
            nUpDowEnIndMin.Minimum = intMinIndAtu
            nUpDowEnIndMin.Increment = sinAuxIncDec
            nUpDowEnIndMin.DecimalPlaces = intDecScl

            ' The open file is marked as changed only when a file has been opened or saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        e.KeyChar = ""

    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub trkSensEncorder_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkSensEncorder.Scroll

        lblSensEncorder.Text = trkSensEncorder.Value & " un"    'modifica o label inferior do knob do menu ajuste do knob

    End Sub

    Private Sub cmdSendCmdAutoManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdAutoManual.Click

        'Esta função envia serial para a solução o estado auto/manual selecionado pelo usuário na tela
        Dim intCont As Long = 0



        'Check if the port has been opened
        If gintOnLineStatus And &H1 Then
            Dim intID As Short = MDBFunInt_GetOffsetWMB101("AMR")
            If intID < 0 Then MsgBox("Erro ao processar o comando.", vbCritical) : Exit Sub
            'Verifica o tamanho do gAsyncCmmdSend para incrementar ou não a variável com o número de comandos a serem enviados
            intCont = UBound(gAsyncCmmdSend) + 1
            'Adjust the size of the buffers array for the next command
            ReDim Preserve gAsyncCmmdSend(intCont)

            ' gAsyncCmmdSend has just grown by one slot, and this command fills the new last slot.
            ' When bit 0 of gintOnLineStatus is clear, the click queues nothing.
            Dim intIDValAT As Short = 0


            'prepara intIDValAT para envio
            If optManual.Checked Then
                'modo manual
                intIDValAT = &H1

            Else
                'modo automático
                intIDValAT = &H2
            End If


            ' This is a Modbus write single register frame (function 6): slave id, 6, register
            ' high and low byte, then value high and low byte. Example: register 300 in manual
            ' mode gives id, 6, 1, 44, 0, 1.
            gAsyncCmmdSend(intCont).Buffer = Chr(gbytID) & Chr(&H6) & Chr(intID \ 256) & Chr(intID Mod _
                  256) & Chr(intIDValAT \ 256) & Chr(intIDValAT Mod 256)
            gAsyncCmmdSend(intCont).TimeOut = 1000

            gAsyncCmmdSend(intCont).CommandIndex = 202    'configura ajuste de auto/manual comando

        End If


    End Sub

    Private Sub cmbOutPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOutPontoDecimal.SelectedIndexChanged

        Dim strSql As String = ""
        Dim rs As dao.Recordset
        Dim intAux As Integer = 0


        Dim intMaxIndAtu As Integer = 0
        Dim intMinIndAtu As Integer = 0
        Dim sinAuxIncDec As Single = 0
        Dim intDecScl As Integer = 0
        Dim intAux1 As Integer = 0

        Dim gintID As Integer = 0
        Dim gstrRedeName As String = ""
        Call Sub_GetIDandNomeEqui(gintID, gstrRedeName)

        'carrega os maximos e minimos atuais
        If Not fintOutPDecimal = cmbOutPontoDecimal.SelectedIndex Then
            fintOutPDecimal = cmbOutPontoDecimal.SelectedIndex
            ' The limits are read from the WMB101_TEntrada row selected by cmbEnTipoSensor, as in
            ' the input handler.
            intAux = cmbEnTipoSensor.SelectedIndex

            strSql = "SELECT * FROM [WMB101_TEntrada] WHERE Index = " & intAux & ";"
            rs = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then
                If IsDBNull(rs.Fields("IndMax").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    intMaxIndAtu = rs.Fields("IndMax").Value
                End If

                If IsDBNull(rs.Fields("IndMin").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    intMinIndAtu = rs.Fields("IndMin").Value
                End If

            End If

            rs.Close()


            Select Case cmbOutPontoDecimal.SelectedIndex
                Case 0 'UN
                    intAux1 = 1
                    intMaxIndAtu = intMaxIndAtu / intAux1
                    intMinIndAtu = intMinIndAtu / intAux1
                    sinAuxIncDec = 1 / intAux1
                    intDecScl = 0


                Case 1 'Dz
                    intAux1 = 10
                    intMaxIndAtu = intMaxIndAtu / intAux1
                    intMinIndAtu = intMinIndAtu / intAux1
                    sinAuxIncDec = 1 / intAux1
                    intDecScl = 1


                Case 2 'Ct
                    intAux1 = 100
                    intMaxIndAtu = intMaxIndAtu / intAux1
                    intMinIndAtu = intMinIndAtu / intAux1
                    sinAuxIncDec = 1 / intAux1
                    intDecScl = 2

                Case 3 ' Ml
                    intAux1 = 1000
                    intMaxIndAtu = intMaxIndAtu / intAux1
                    intMinIndAtu = intMinIndAtu / intAux1
                    sinAuxIncDec = 1 / intAux1
                    intDecScl = 3

            End Select

            'seta o valor que será mostrado no valor máximo da unidade de engenharia
            If nUpDowOutIndMax.Value > intMaxIndAtu Or nUpDowOutIndMax.Value < intMinIndAtu Then
                nUpDowOutIndMax.Value = intMaxIndAtu
            End If
            nUpDowOutIndMax.Maximum = intMaxIndAtu
            'seta o valor mínimo da unidade de engenharia
            nUpDowOutIndMax.Minimum = intMinIndAtu
            nUpDowOutIndMax.Increment = sinAuxIncDec
            nUpDowOutIndMax.DecimalPlaces = intDecScl

            'seta o valor que será mostrado no valor máximo da unidade de engenharia
            If nUpDowOutIndMin.Value > intMaxIndAtu Or nUpDowOutIndMin.Value < intMinIndAtu Then
                nUpDowOutIndMin.Value = intMaxIndAtu
            End If
            nUpDowOutIndMin.Maximum = intMaxIndAtu
            'seta o valor mínimo da unidade de engenharia
            nUpDowOutIndMin.Minimum = intMinIndAtu
            nUpDowOutIndMin.Increment = sinAuxIncDec
            nUpDowOutIndMin.DecimalPlaces = intDecScl

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub


    Private Sub frmWMB101_ConfigR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub optSaidaRele_1ou2ou4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub frmWMB101_ConfigR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated

    End Sub

    ''' <summary>
    ''' Saving here writes the configuration whenever the form validates, in addition to the save in
    ''' cmdSair_Click.
    ''' </summary>
    Private Sub frmWMB101_ConfigR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        Call FunBlnSalvarConfigDB_WMB101()

    End Sub

    Private Sub cmbOutTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOutTipoSensor.SelectedIndexChanged

    End Sub

    Private Sub Sub_HabilitaIndMinEIndMax_WMB101_OUT()

        Dim intID As Integer = 0, strNome As String = ""

        Call Sub_GetIDandNomeEqui(intID, strNome)

        Dim curRecordset As DAO.Recordset
        Dim intaux As Integer = cmbOutTipoSensor.SelectedIndex
        Dim strSQL As String = ""


        'define tipo de base de leitura
        strSQL = "SELECT * FROM [WMB101_TEntrada] WHERE Index = " & intaux & ";"


        curRecordset = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not curRecordset.EOF Then
            If IsDBNull(curRecordset.Fields("IndMax").Value) Then
                curRecordset.Close()
                Exit Sub
            Else
                Dim intauxEnIndMax As Integer = curRecordset.Fields("IndMax").Value
            End If

            If IsDBNull(curRecordset.Fields("IndMin").Value) Then
                curRecordset.Close()
                Exit Sub
            Else
                Dim intauxEnIndMin As Integer = curRecordset.Fields("IndMin").Value
            End If


            Dim intAux1 As Integer = 0
            Dim intAux2 As Integer = 0


            ' Same limits and scaling as the input version, applied to the output scale fields.
            Select Case cmbOutPontoDecimal.SelectedIndex
                Case 0 'UN
                    'Limita o número que serão usados e entrada a numeros menores que 99 +- 7%
                    nUpDowOutIndMax.Maximum = 30000
                    nUpDowOutIndMax.Minimum = -30000
                    nUpDowOutIndMin.Maximum = 30000
                    nUpDowOutIndMin.Minimum = -30000
                    'Inicializa as variáveis para a divisão a seguir
                    intAux2 = 0
                    intAux1 = 1
                Case 1 'Dz
                    'Limita o número que serão usados e entrada a numeros menores que 999
                    nUpDowOutIndMax.Maximum = 3000
                    nUpDowOutIndMax.Minimum = -3000
                    nUpDowOutIndMin.Maximum = 3000
                    nUpDowOutIndMin.Minimum = -3000
                    'Incializa as variáveis para a divisão a seguir
                    intAux2 = 1
                    intAux1 = 10
                Case 2 'Ct
                    'Limita o número que serão usados e entrada a numeros menores que 9999
                    nUpDowOutIndMax.Maximum = 300
                    nUpDowOutIndMax.Minimum = -300
                    nUpDowOutIndMin.Maximum = 300
                    nUpDowOutIndMin.Minimum = -300
                    'Inicializa as variáveis para a divisão a seguir
                    intAux2 = 2
                    intAux1 = 100

                Case 3 'Ml
                    'Limita o número que serão usados e entrada a numeros menores que 99999
                    nUpDowOutIndMax.Maximum = 30
                    nUpDowOutIndMax.Minimum = -30
                    nUpDowOutIndMin.Maximum = 30
                    nUpDowOutIndMin.Minimum = -30
                    'Inicializa as variáveis para a divisão a seguir
                    intAux2 = 3
                    intAux1 = 1000
                Case Else
                    'apenas para evitar que a var intAux1 fique sem valor, no caso de uma excessão!
                    intAux1 = 1
            End Select
            'o auxsinlge apenas é utilizado como intermediário... vai buscar o IndMax dividido
            Dim auxSingle As Single = 0


            If Not IsDBNull(curRecordset.Fields("VMax").Value) Then
                'Vmax divided for N. something like that...
                auxSingle = curRecordset.Fields("VMax").Value / intAux1
                If auxSingle > nUpDowOutIndMax.Maximum Then
                    nUpDowOutIndMax.Value = nUpDowOutIndMax.Maximum
                Else
                    nUpDowOutIndMax.Value = auxSingle

                End If

            End If
            nUpDowOutIndMax.DecimalPlaces = intAux2


            If Not IsDBNull(curRecordset.Fields("VMin").Value) Then
                'Vmin divided for N. something like that...
                auxSingle = curRecordset.Fields("VMin").Value / intAux1
                If auxSingle < nUpDowOutIndMin.Minimum Then
                    nUpDowOutIndMin.Value = nUpDowOutIndMin.Minimum

                Else
                    nUpDowOutIndMin.Value = auxSingle

                End If


            End If
            nUpDowOutIndMin.DecimalPlaces = intAux2

            If curRecordset.Fields("Index").Value = 5 Then
                'caso seja Outros, então não permite que o indmin e indmax sejam ativados
                nUpDowOutIndMin.Enabled = False
                nUpDowOutIndMax.Enabled = False
            Else
                nUpDowOutIndMin.Enabled = True
                nUpDowOutIndMax.Enabled = True

            End If
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)

        End If

        curRecordset.Close()


    End Sub

    Private Sub cmdEnviarVSaiAna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarVSaiAna.Click

        'Esta função envia serial para a solução o valor da saída analógica no modo manual (%)
        Dim intCont As Long = 0
        'Check if the port has been opened
        If gintOnLineStatus And &H1 Then
            'offset de registro do valor da saída analógica
            Dim intID As Short = MDBFunInt_GetOffsetWMB101("VSAR")
            If intID < 0 Then MsgBox("Erro ao processar o comando.", vbCritical) : Exit Sub
            'Verifica o tamanho do gAsyncCmmdSend para incrementar ou não a variável com o número de comandos a serem enviados
            intCont = UBound(gAsyncCmmdSend) + 1
            'Adjust the size of the buffers array for the next command
            ReDim Preserve gAsyncCmmdSend(intCont)

            ' The Decimal is rounded to the nearest Short. The designer limits it to 0 to 1000, so
            ' the high byte is at most 3.
            Dim intvSAnalogico As Short = nUDValorSaidaAnalogica.Value

            ' Same frame as the auto/manual command. Example: value 500 is sent as bytes 1 and
            ' 244.
            gAsyncCmmdSend(intCont).Buffer = Chr(gbytID) & Chr(&H6) & Chr(intID \ 256) & Chr(intID Mod _
                  256) & Chr(intvSAnalogico \ 256) & Chr(intvSAnalogico Mod 256)

            gAsyncCmmdSend(intCont).TimeOut = 1000    'Command timeout
            gAsyncCmmdSend(intCont).CommandIndex = 215    'comando de ajuste de valor de saída analógica em %

        End If


    End Sub

    Private Sub cmdAtualizaConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAtualizaConfig.Click

        'Esta função envia serial para a solução a solicitação de atualização dos valores dos sensores e valore da saída analógica da solução
        Dim intCont As Long = 0
        Dim strEnvio As String = ""

        'Check if the port has been opened
        If gintOnLineStatus And &H1 Then

            Dim intID As Integer = 0
            Dim strName As String = ""
            Call Sub_GetIDandNomeEqui(intID, strName)

            'Verifica o tamanho do gAsyncCmmdSend para incrementar ou não a variável com o número de comandos a serem enviados
            intCont = UBound(gAsyncCmmdSend) + 1
            'Adjust the size of the buffers array for the next command
            ReDim Preserve gAsyncCmmdSend(intCont)

            'cria envio ao equipamento
            strEnvio = Chr(gbytID) & Chr(&H3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

            ' This is a Modbus read holding registers frame (function 3): starting address 0,
            ' count 1.
            gAsyncCmmdSend(intCont).Buffer = strEnvio

            gAsyncCmmdSend(intCont).TimeOut = 1000    'Command timeout
            gAsyncCmmdSend(intCont).CommandIndex = 201    'comando de recuperação de informações de calibração do sistema

        End If

    End Sub
    Private Sub optSaidaRele_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This only enables the group. Flags cleared by the other two options stay cleared when OU is
    ''' chosen again.
    ''' </summary>
    Private Sub optReleSaidaOU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optReleSaidaOU.CheckedChanged

        'para efeito de agilizar o processo de envio de dados, e para não enviar múltiplas mensagens a todo momento 
        'pois cada click realiza o envio do comando completo, e como qualquer alteração é válida, ele configura o todo novamente, 
        'apenas modificando o que é necessário...
        If optReleSaidaOU.Checked Then
            gbReleSaida_FunOU.Enabled = True
        End If


    End Sub

    Private Sub optAssCmdModbus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAssCmdModbus.CheckedChanged

        'para efeito de agilizar o processo de envio de dados, e para não enviar múltiplas mensagens a todo momento 
        'pois cada click realiza o envio do comando completo, e como qualquer alteração é válida, ele configura o todo novamente, 
        'apenas modificando o que é necessário...
        If optAssCmdModbus.Checked Then
            ' Clearing the flags here keeps the save step from encoding an OR combination while
            ' Modbus commands are selected.
            gbReleSaida_FunOU.Enabled = False
            'também desmarca todos os checkboxes sob a opção OU
            chkSaidaRele_EntDig.Checked = False
            chkReleSaida_ValSeg.Checked = False
            chkReleSaida_ModManual.Checked = False
            chkReleSaida_VSetPoint.Checked = False
        End If

    End Sub

    Private Sub nUpDowEnOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowEnOffSet.ValueChanged

    End Sub


    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAssociacao.Click

    End Sub

    Private Sub optAssSetPointManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAssSetPointManual.CheckedChanged

        'para efeito de agilizar o processo de envio de dados, e para não enviar múltiplas mensagens a todo momento 
        'pois cada click realiza o envio do comando completo, e como qualquer alteração é válida, ele configura o todo novamente, 
        'apenas modificando o que é necessário...
        If optAssSetPointManual.Checked Then
            ' Clearing the flags here keeps the save step from encoding an OR combination while
            ' the manual setpoint is selected.
            gbReleSaida_FunOU.Enabled = False
            'também desmarca todos os checkboxes sob a opção OU
            chkSaidaRele_EntDig.Checked = False
            chkReleSaida_ValSeg.Checked = False
            chkReleSaida_ModManual.Checked = False
            chkReleSaida_VSetPoint.Checked = False
        End If

    End Sub

End Class
