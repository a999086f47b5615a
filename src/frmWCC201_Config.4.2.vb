' Moves one device's configuration between tables in Trab.mdb and the controls of this form. The
' tables are named after the equipment name that Sub_GetIDandNomeEqui returns.
' FunBlnUpdateControlsWCC201 reads each setting by its mnemonic and fills the controls, and
' FunBlnSalvarConfigDB_WCC201 reads the controls back and writes each mnemonic; both report
' success as a Boolean. Both call Sub_AtualizaPontoDecimal before they fill or read the numeric
' values, so those controls take their limits, step and decimal places from the shared
' decimal-point count gintENGDP_WCC201 and the equipment's IndMax/IndMin. Signed values are stored
' as unsigned 16-bit numbers, folded to negatives on load and unfolded on save.
Option Explicit On
Imports System
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.Windows
Imports System.Globalization.CultureInfo
Partial Public Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

    ''////////////////////////////////////////////////
    ''Rotinas de atualizacao de dados no banco de dados mdbTrab.mdb
    ''////////////////////////////////////////////////
    ''/
    ''/ Name:          FunBlnUpdateControlsWCC201
    ''/
    ''/ Synopsis:      Public Function FunBlnUpdateControlsWCC201()
    ''/
    ''/ Description:
    ''/  Atualiza os controles graficos com os dados obtidos a partir do banco de dados
    ''/  Esta rotina e executada sempre que o arquivo de configuracao e aberto
    ''/
    ''/ Parameters:    Nenhum
    ''/


    Public Function FunBlnUpdateControlsWCC201() As Boolean

        ' Starts True and drops to False when a per-alarm setting is missing or out of range. A
        ' missing single setting further down throws instead, and the outer Catch also turns that
        ' into False.
        Dim fblnStatus As Boolean

        Try
            fblnStatus = True
            Dim strSQL As String = Nothing
            Dim sngValue As Single = 0

            Dim intTotal As Integer = 0
            Dim strFileNamewithoutExtension As String = ""
            ' Only the equipment name is used here; it prefixes every table queried below, so a
            ' name X gives the tables X_Modbus and X_Config.
            Sub_GetIDandNomeEqui(intTotal, strFileNamewithoutExtension)

            ''Pega ponto decimal
            strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Modbus] WHERE Mnemonico = 'ENGDP' ;"

            ' Every check in this method treats a return of -1 as "not found or read failed", so a
            ' stored value of -1 cannot be told apart from a missing one.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            ' The decimal-point count is kept in two places: the global that
            ' Sub_AtualizaPontoDecimal and the save read, and the form field used to round the
            ' loaded values. Both fall back to 0 decimals when the entry is missing.
            If ((sngValue <> -1)) Then
                gintENGDP_WCC201 = sngValue
                fintPDecimal = sngValue
            Else
                fintPDecimal = 0
                gintENGDP_WCC201 = 0
            End If

            ' Must run before any value is loaded. It sets Minimum, Maximum and DecimalPlaces on
            ' the numeric controls, and assigning a value outside those limits throws, which the
            ' inner Try blocks below rely on catching.
            Sub_AtualizaPontoDecimal()


            ''Configuracao Relé Associado ao  Alarme
            strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'ARELE' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            ' The stored value is a relay bit mask: 0 means no relay (index 0), and bit n maps to
            ' combo index n+1.
            If ((sngValue <> -1)) Then
                If sngValue = 0 Then
                    cmbReleAss.SelectedIndex = 0
                Else
                    ' Examples: 1 gives Log(1)/Log(2) = 0, so index 1; 2 gives index 2. CInt
                    ' rounds, so a mask with two bits such as 3 gives 1.58, which rounds to 2, so
                    ' index 3.
                    cmbReleAss.SelectedIndex = CInt(Math.Log(CInt(sngValue)) / Math.Log(2)) + 1 ''converte potencia de 2 em numero. Ex: 4 = 2^2 --> Log(4)/log(2) = 2
                End If
            Else
                ' A missing relay entry does not clear fblnStatus, unlike the per-alarm settings
                ' below.
                cmbReleAss.SelectedIndex = 0
            End If


            ''Configuracao da Condicao para Alarme 1 = 0 - Acima do SetPoint   =1 Abaixo do SetPoint
            For i As Short = 1 To 16 Step 1
                ' Alarm numbers run from 1 to 16, giving the mnemonics TPAL1 through TPAL16, and
                ' the control arrays are indexed the same way starting at 1.
                strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'TPAL" & i & "' ;"

                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If ((sngValue <> -1)) Then
                    ' The stored number is used directly as the combo index. An index outside the
                    ' combo's items throws, and the outer Catch then ends the whole load.
                    fcmbCondAlarme(i).SelectedIndex = sngValue
                Else
                    fblnStatus = False
                    fcmbCondAlarme(i).SelectedIndex = 0
                End If
            Next

            ''Configuracao Histerese
            For i As Short = 1 To 16 Step 1

                strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'HTAL" & i & "' ;"

                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If ((sngValue <> -1)) Then

                    ' Values above 32768 are negatives stored in a 16-bit register: 65526 becomes
                    ' -(65536 - 65526) = -10. Exactly 32768 stays positive.
                    If (sngValue > (65536 / 2)) Then
                        ' This assignment has no inner Try, so a negative value below the
                        ' control's Minimum throws to the outer Catch, and no later setting gets
                        ' loaded.
                        fUpDowHisterese(i).Value = -1 * (65536 - sngValue)

                    Else
                        ' A positive value above the control's Maximum is replaced by 0 and
                        ' counted as a failure, so loading continues with the next alarm.
                        Try
                            fUpDowHisterese(i).Value = sngValue

                        Catch ex As Exception

                            fblnStatus = False
                            fUpDowHisterese(i).Value = 0
                        End Try
                    End If

                    ''Seta ponto decimal do controle
                    fUpDowHisterese(i).Value = Math.Round(fUpDowHisterese(i).Value, fintPDecimal)

                Else
                    ' A missing entry only marks the failure: the control is zeroed and the loop
                    ' goes on to the next alarm.
                    fblnStatus = False

                    fUpDowHisterese(i).Value = 0

                End If
            Next

            ''Configuracao Tempo de Espera1   
            For i As Integer = 1 To 16 Step 1

                ' T1AL, T2AL, SPAL and PMAS below follow the same pattern as the hysteresis loop.
                ' Each folds negatives, catches positive overflow, rounds to fintPDecimal places
                ' and zeroes the control when its entry is missing.
                strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'T1AL" & i & "' ;"

                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If ((sngValue <> -1)) Then

                    If (sngValue > (65536 / 2)) Then
                        fUpDowTEspera1(i).Value = -1 * (65536 - sngValue)

                    Else
                        ''Verifica overflow do controle UpDown
                        Try
                            fUpDowTEspera1(i).Value = sngValue

                        Catch ex As Exception
                            fUpDowTEspera1(i).Value = 0

                            fblnStatus = False

                        End Try
                    End If

                    ''Seta ponto decimal do controle
                    fUpDowTEspera1(i).Value = Math.Round(fUpDowTEspera1(i).Value, fintPDecimal)

                Else
                    fUpDowTEspera1(i).Value = 0
                    fblnStatus = False

                End If
            Next


            ''Configuracao Tempo de Espera2    
            For i As Integer = 1 To 16 Step 1

                strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'T2AL" & i & "' ;"

                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If ((sngValue <> -1)) Then

                    If (sngValue > (65536 / 2)) Then
                        fUpDowTEspera2(i).Value = -1 * (65536 - sngValue)

                    Else
                        ''Verifica overflow do controle UpDown
                        Try
                            fUpDowTEspera2(i).Value = sngValue

                        Catch ex As Exception
                            fUpDowTEspera2(i).Value = 0
                            fblnStatus = False

                        End Try
                    End If

                    ''Seta ponto decimal do controle
                    fUpDowTEspera2(i).Value = Math.Round(fUpDowTEspera2(i).Value, fintPDecimal)

                Else
                    fUpDowTEspera2(i).Value = 0
                    fblnStatus = False
                End If
            Next


            ''Configuracao Ponto de Set Point para o Alarme   
            For i As Integer = 1 To 16 Step 1

                strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'SPAL" & i & "' ;"

                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If ((sngValue <> -1)) Then ''Testa se achou e se nao deu erro  
                    ''Trata wrap around de valores negativos
                    If (sngValue > (65536 / 2)) Then

                        fUpDowSetPoint(i).Value = -1 * (65536 - sngValue)
                    Else
                        Try
                            fUpDowSetPoint(i).Value = sngValue

                        Catch ex As Exception
                            fUpDowSetPoint(i).Value = 0

                            fblnStatus = False

                        End Try
                    End If
                    ''Seta ponto decimal do controle
                    fUpDowSetPoint(i).Value = Math.Round(fUpDowSetPoint(i).Value, fintPDecimal)
                Else
                    fUpDowSetPoint(i).Value = 0
                    fblnStatus = False
                End If
            Next

            ''Configuracao de Pre-Massa   
            For i As Integer = 1 To 16 Step 1

                strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'PMAS" & i & "' ;"

                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                If ((sngValue <> -1)) Then ''Testa se achou e se nao deu erro
                    ''Trata wrap around de valores negativos
                    If (sngValue > (65536 / 2)) Then

                        fUpDowPreMassa(i).Value = -1 * (65536 - sngValue)
                    Else
                        Try
                            fUpDowPreMassa(i).Value = sngValue

                        Catch ex As Exception

                            fUpDowPreMassa(i).Value = 0
                            fblnStatus = False
                        End Try
                    End If
                    ''Seta ponto decimal do controle
                    fUpDowPreMassa(i).Value = Math.Round(fUpDowPreMassa(i).Value, fintPDecimal)
                Else
                    fUpDowPreMassa(i).Value = 0
                    fblnStatus = False

                End If
            Next

            ''Configuracao Filtro Entrada
            strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'FLTIN' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            ' From here on, single settings have no inner guard. A value outside a control's range
            ' throws, and a missing entry shows a default and then throws explicitly. Either way
            ' the outer Catch returns False and skips every later setting, including
            ' SubUpdateCtrlRetrans.
            If ((sngValue <> -1)) Then ''Testa se achou e se nao deu erro
                nUDFiltroEntrada.Value = sngValue

            Else
                nUDFiltroEntrada.Value = 1
                ' The default 1 stays visible in the control even though the load stops here.
                Throw New Exception("An exception has occurred.")
            End If

            ''Configuracao Tempo de Reset
            strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'RMAMI' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If ((sngValue <> -1)) Then ''Testa se achou e se nao deu erro
                ' As with the alarm conditions, the stored number is the combo index itself. A
                ' missing entry shows index 1 before aborting.
                cmbResetPeso.SelectedIndex = sngValue

            Else
                cmbResetPeso.SelectedIndex = 1
                Throw New Exception("An exception has occurred.")
            End If
            ''Configuracao Variacao de Peso instavel
            strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'PINSTA' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If ((sngValue <> -1)) Then ''Testa se achou e se nao deu erro
                ' Same 16-bit sign fold as the alarm values, but applied to the local variable
                ' before the single assignment, so 65535 becomes -1.
                If (sngValue > (65536 / 2)) Then sngValue = -1 * (65536 - sngValue)
                nUDPesoInstavel.Value = sngValue

            Else
                nUDPesoInstavel.Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            ''Configuracao Tara / Destara
            strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'TARA' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If ((sngValue <> -1)) Then ''Testa se achou e se nao deu erro
                cmbTaraDestara.SelectedIndex = sngValue

            Else
                cmbTaraDestara.SelectedIndex = 1
                Throw New Exception("An exception has occurred.")
            End If

            ''Configuracao da Unidade de Temperatura
            strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'UNTMP' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If ((sngValue <> -1)) Then ''Testa se achou e se nao deu erro

                ' 0 checks optTempC, 1 checks optTempF, and any other code checks optTempK. This
                ' matches the 0/1/2 written on save.
                If sngValue = 0 Then
                    optTempC.Checked = True
                ElseIf sngValue = 1 Then
                    optTempF.Checked = True
                Else
                    optTempK.Checked = True
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If


            ''Configuracao do SSR
            strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'SOSTR' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If ((sngValue <> -1)) Then ''Testa se achou e se nao deu erro

                ' Only 0 and 1 change the combo. Any other stored code leaves the current
                ' selection as it was and reports no failure.
                If sngValue = 1 Then
                    cmbSSR.SelectedIndex = sngValue
                ElseIf sngValue = 0 Then
                    cmbSSR.SelectedIndex = sngValue
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If

            ''Configuracao Resolução ADC
            strSQL = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'SPSAD' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If ((sngValue <> -1)) Then ''Testa se achou e se nao deu erro

                ' Code 1 checks opt16bits and code 0 checks opt18bits, the same pairing the save
                ' writes back. Other codes leave both options untouched.
                If sngValue = 1 Then
                    opt16bits.Checked = True
                ElseIf sngValue = 0 Then
                    opt18bits.Checked = True
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If

            ' Reached only when every setting above loaded without throwing.
            SubUpdateCtrlRetrans()

        Catch ex As Exception
            ' An exception from a lookup, a combo index or a control range ends the load here.
            ' Controls already filled keep their new values; the rest keep what they had.
            fblnStatus = False
        End Try
        Return fblnStatus
    End Function

    ''////////////////////////////////////////////////
    ''Rotinas de gravacao de dados em disco - arquivo de configuracao
    ''///////////////////////////////////////////////

    Public Function FunBlnSalvarConfigDB_WCC201() As Boolean

        ' There is no Try in this method, so any exception raised while reading the controls or
        ' writing is not caught here.
        Dim sngValue As Single

        ' Every setting is written even after a failure. This flag only records that at least one
        ' update returned 0 or less.
        Dim blnGravarBD As Boolean = True
        Dim i As Short = 0
        Dim j As Integer = 0
        Dim intTotal As Integer = 0
        Dim strFileNamewithoutExtension As String = ""
        Sub_GetIDandNomeEqui(intTotal, strFileNamewithoutExtension)

        ''Verifica ponto decimal

        j = gintENGDP_WCC201

        sngValue = j
        ' Reapplies the limits and decimal places from the stored decimal point before the values
        ' are read, so each control is first clamped to the equipment's current IndMax/IndMin
        ' range.
        Sub_AtualizaPontoDecimal()

        ''Configuracao Relé Associado ao  Alarme. Salva indice passando de Rele associado (0-1-2) para (0-1-4)
        i = cmbReleAss.SelectedIndex
        ' This is the inverse of the load: index 0 stores 0 and index n stores bit n-1, so index 2
        ' stores 2^1 = 2.
        If i = 0 Then
            sngValue = 0
        Else
            sngValue = 2 ^ (i - 1) ''converte indice em potencia de 2. Ex: indice 3 --> 2^2 = 4
        End If

        If (MDBFunInt_UpdateConfigWCC201("ARELE", sngValue) <= 0) Then
            blnGravarBD = False
        End If

        ''Configuracao da Condicao para Alarme 1 = 0 - Acima  =1 Abaixo 
        For i = 1 To 16 Step 1

            ' The combo index itself is stored, and the load reads it back as the same index.
            sngValue = fcmbCondAlarme(i).SelectedIndex
            If MDBFunInt_UpdateConfigWCC201("TPAL" & CStr(i), sngValue) <= 0 Then
                blnGravarBD = False
            End If
        Next

        ''Configuracao Histerese
        For i = 1 To 16 Step 1

            'Arredonda valor de acordo com o ponto decimal selecionado
            sngValue = CSng(Math.Round(fUpDowHisterese(i).Value, j))
            ''Tratamento para informação negativa. Windows só aceita 16 bits positivos
            If sngValue < 0 Then sngValue = 65536 - sngValue * -1
            ' A negative such as -10 reaches this write as 65536 - 10 = 65526, the form the load
            ' folds back to -10.
            If MDBFunInt_UpdateConfigWCC201("HTAL" & CStr(i), sngValue) <= 0 Then
                blnGravarBD = False
            End If
        Next


        ''Configuracao Tempo de Espera1   
        For i = 1 To 16 Step 1

            'Arredonda valor de acordo com o ponto decimal selecionado
            sngValue = CSng(Math.Round(fUpDowTEspera1(i).Value, j))
            ' Same rounding to j places and the same 16-bit fold as the hysteresis loop. T2AL,
            ' SPAL and PMAS below do the same.
            If sngValue < 0 Then sngValue = 65536 - sngValue * -1
            If MDBFunInt_UpdateConfigWCC201("T1AL" & CStr(i), sngValue) <= 0 Then
                blnGravarBD = False
            End If
        Next


        ''Configuracao Tempo de Espera2    
        For i = 1 To 16 Step 1

            'Arredonda valor de acordo com o ponto decimal selecionado
            sngValue = CSng(Math.Round(fUpDowTEspera2(i).Value, j))
            If sngValue < 0 Then sngValue = 65536 - sngValue * -1
            If MDBFunInt_UpdateConfigWCC201("T2AL" & CStr(i), sngValue) <= 0 Then
                blnGravarBD = False
            End If
        Next

        ''Configuracao Set Point
        For i = 1 To 16 Step 1

            'Arredonda valor de acordo com o ponto decimal selecionado
            sngValue = CSng(Math.Round(fUpDowSetPoint(i).Value, j))
            If sngValue < 0 Then sngValue = 65536 - sngValue * -1
            If MDBFunInt_UpdateConfigWCC201("SPAL" & CStr(i), sngValue) <= 0 Then
                blnGravarBD = False
            End If
        Next

        ''Configuracao de Pre-Massa   
        For i = 1 To 16 Step 1

            'Arredonda valor de acordo com o ponto decimal selecionado
            sngValue = CSng(Math.Round(fUpDowPreMassa(i).Value, j))
            If sngValue < 0 Then sngValue = 65536 - sngValue * -1
            If MDBFunInt_UpdateConfigWCC201("PMAS" & CStr(i), sngValue) <= 0 Then
                blnGravarBD = False
            End If
        Next

        ''Configuracao Filtro Entrada
        sngValue = nUDFiltroEntrada.Value
        ' FLTIN, TARA and RMAMI are written as read, with no fold: the filter directly, and the
        ' two combos as their indexes.
        If MDBFunInt_UpdateConfigWCC201("FLTIN", sngValue) <= 0 Then
            blnGravarBD = False
        End If

        ''Configuracao Tara / Destara 
        sngValue = cmbTaraDestara.SelectedIndex
        If MDBFunInt_UpdateConfigWCC201("TARA", sngValue) <= 0 Then
            blnGravarBD = False
        End If

        ''Configuracao Tempo de Reset
        sngValue = cmbResetPeso.SelectedIndex
        If MDBFunInt_UpdateConfigWCC201("RMAMI", sngValue) <= 0 Then
            blnGravarBD = False
        End If

        ''Configuracao Variacao de Peso instavel
        sngValue = nUDPesoInstavel.Value
        ''Tratamento para informação negativa. Windows só aceita 16 bits positivos
        If sngValue < 0 Then sngValue = 65536 - sngValue * -1

        ' Uses the same fold the load reverses, so -1 is stored as 65535.
        If MDBFunInt_UpdateConfigWCC201("PINSTA", sngValue) <= 0 Then
            blnGravarBD = False
        End If


        '------------------------
        ''Retransmissao 
        If Not FunblnSaveDBCtrlRetrans(j) Then
            ' A False result from the retransmission save, which receives the decimal-point count
            ' j, only marks the overall result; the remaining settings are still written.
            blnGravarBD = False
        End If


        ''Configuracao de Temperatura
        If optTempC.Checked Then
            ' When neither optTempC nor optTempF is checked, optTempK is assumed and stored as 2.
            sngValue = 0
        ElseIf optTempF.Checked Then
            sngValue = 1
        Else
            sngValue = 2
        End If

        If MDBFunInt_UpdateConfigWCC201("UNTMP", sngValue) <= 0 Then
            blnGravarBD = False
        End If

        ''Configuracao SSR
        Select Case cmbSSR.SelectedIndex
            ' With no selection (index -1) neither case runs, and sngValue keeps the temperature
            ' code set above.
            Case 0
                sngValue = 0
            Case 1
                sngValue = 1
        End Select

        ' AndAlso skips the write when nothing is selected, so the leftover temperature code is
        ' never sent as SOSTR.
        If cmbSSR.SelectedIndex >= 0 AndAlso MDBFunInt_UpdateConfigWCC201("SOSTR", sngValue) <= 0 Then
            blnGravarBD = False
        End If
        ''Configuracao Resolução ADC
        If opt16bits.Checked Then
            sngValue = 1
        ElseIf opt18bits.Checked Then
            sngValue = 0
        End If

        ' The write runs only when one option is checked, for the same reason as SOSTR; otherwise
        ' sngValue would still hold the SSR value.
        If (opt16bits.Checked Or opt18bits.Checked) AndAlso MDBFunInt_UpdateConfigWCC201("SPSAD", sngValue) <= 0 Then
            blnGravarBD = False
        End If

        If blnGravarBD = False Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sets the caption from the equipment name. It also reallocates the global gDwlStdModbus to a
    ''' single element at index 0; without Preserve, its previous contents are discarded.
    ''' </summary>
    Private Sub frmWCC201_Config_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim eintTotal As Integer = 0
        Dim strFileNamewithoutExtension As String = ""
        Sub_GetIDandNomeEqui(eintTotal, strFileNamewithoutExtension)
        Me.Text = strFileNamewithoutExtension & " Configuração"

        ReDim gDwlStdModbus(0)

    End Sub

    ''' <summary>
    ''' Saves before closing and ignores the returned Boolean, so the form closes even when a write
    ''' reports failure.
    ''' </summary>
    Private Sub cmdfechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdfechar.Click

        FunBlnSalvarConfigDB_WCC201()

        Me.Close()
    End Sub

    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Assigning an empty string turns KeyChar into the null character, so the typed character
        ' is not entered into the combo.
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = String.Empty
    End Sub



    Public Sub Sub_AtualizaPontoDecimal()
        Dim intLoop As Integer = 0

        Dim objRec As DAO.Recordset
        Dim strQuery As String = ""

        ' Both limits stay 0 when no Equip_Detail row matches, which collapses every control below
        ' to the range 0 to 0.
        Dim intIndMax As Decimal = 0
        Dim intIndMin As Decimal = 0
        Dim dblsngFatorAumento As Single = 0
        Dim intDiv As Integer = 0
        Dim intMultiplicador As Integer = 0

        Try

            Dim inteIndEquip As Integer = 0
            Dim strNomeEqui As String = ""

            Sub_GetIDandNomeEqui(inteIndEquip, strNomeEqui)

            ' Fixed at 0, so only the row with TipoSensor 0 for this equipment index is read; if
            ' several match, only the first row is used.
            Dim intTipoSensor As Integer = 0
            strQuery = "SELECT * FROM Equip_Detail WHERE Index = " & inteIndEquip & " AND TipoSensor = " & intTipoSensor & ";"

            objRec = gdbConst.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not objRec.EOF Then
                ' A null limit returns before any scaling, leaving every control's limits and
                ' values unchanged.
                If IsDBNull(objRec.Fields("IndMax").Value) Then
                    objRec.Close()
                    Exit Sub
                Else
                    ' CInt rounds the stored limit to a whole number before scaling.
                    intIndMax = CInt(objRec.Fields("IndMax").Value)
                End If

                If IsDBNull(objRec.Fields("IndMin").Value) Then
                    objRec.Close()
                    Exit Sub
                Else
                    intIndMin = CInt(objRec.Fields("IndMin").Value)
                End If
            End If

            objRec.Close()

            ' Example: IndMax 5000 and IndMin -5000 with 2 decimals give limits 50.00 and -50.00,
            ' step 0.01 and 2 decimal places. A decimal-point count outside 0 to 3 matches no
            ' case, leaving the raw limits, step 0 and 0 decimal places.
            Select Case gintENGDP_WCC201
                Case 0
                    intDiv = 1
                    ' The quotient keeps its fractional part, so IndMax 12345 with two decimals
                    ' gives 123.45.
                    intIndMax = intIndMax / intDiv
                    intIndMin = intIndMin / intDiv
                    dblsngFatorAumento = (1 / intDiv)
                    intMultiplicador = 0
                Case 1
                    intDiv = 10
                    intIndMax = intIndMax / intDiv
                    intIndMin = intIndMin / intDiv
                    dblsngFatorAumento = (1 / intDiv)
                    intMultiplicador = 1
                Case 2
                    intDiv = 100
                    intIndMax = intIndMax / intDiv
                    intIndMin = intIndMin / intDiv
                    dblsngFatorAumento = (1 / intDiv)
                    intMultiplicador = 2
                Case 3
                    intDiv = 1000
                    intIndMax = intIndMax / intDiv
                    intIndMin = intIndMin / intDiv
                    dblsngFatorAumento = (1 / intDiv)
                    intMultiplicador = 3
            End Select


            ' A current value outside the new range is first moved to the new top; for example, -5
            ' with range 0 to 100 becomes 100. Maximum is set before Value so that assigning the
            ' new top cannot exceed the old Maximum.
            If Me.nUpDwnLHigh1.Value > intIndMax Or Me.nUpDwnLHigh1.Value < intIndMin Then
                Me.nUpDwnLHigh1.Maximum = intIndMax
                Me.nUpDwnLHigh1.Value = intIndMax
            End If
            Me.nUpDwnLHigh1.Maximum = intIndMax
            Me.nUpDwnLHigh1.Minimum = intIndMin
            Me.nUpDwnLHigh1.Increment = dblsngFatorAumento
            Me.nUpDwnLHigh1.DecimalPlaces = intMultiplicador

            If Me.nUpDwnLLow1.Value > intIndMax Or Me.nUpDwnLLow1.Value < intIndMin Then
                Me.nUpDwnLLow1.Maximum = intIndMax
                Me.nUpDwnLLow1.Value = intIndMax
            End If
            Me.nUpDwnLLow1.Maximum = intIndMax
            Me.nUpDwnLLow1.Minimum = intIndMin
            Me.nUpDwnLLow1.Increment = dblsngFatorAumento
            Me.nUpDwnLLow1.DecimalPlaces = intMultiplicador

            If Me.nUDPesoInstavel.Value > intIndMax Or Me.nUDPesoInstavel.Value < intIndMin Then
                Me.nUDPesoInstavel.Maximum = intIndMax
                Me.nUDPesoInstavel.Value = intIndMax
            End If
            Me.nUDPesoInstavel.Maximum = intIndMax
            Me.nUDPesoInstavel.Minimum = intIndMin
            Me.nUDPesoInstavel.Increment = dblsngFatorAumento
            Me.nUDPesoInstavel.DecimalPlaces = intMultiplicador

            ' fUpDowHisterese gets the same pre-check as the controls above. fUpDowPreMassa and
            ' fUpDowSetPoint only have their limits replaced, so the control clamps their values
            ' to the new range. fUpDowTEspera1 and fUpDowTEspera2 keep their own limits.
            For intLoop = 1 To 16 Step 1

                If Me.fUpDowHisterese(intLoop).Value > intIndMax Or Me.fUpDowHisterese(intLoop).Value < intIndMin Then
                    Me.fUpDowHisterese(intLoop).Maximum = intIndMax
                    Me.fUpDowHisterese(intLoop).Value = intIndMax
                End If
                Me.fUpDowHisterese(intLoop).Maximum = intIndMax
                Me.fUpDowHisterese(intLoop).Minimum = intIndMin
                Me.fUpDowHisterese(intLoop).Increment = dblsngFatorAumento
                Me.fUpDowHisterese(intLoop).DecimalPlaces = intMultiplicador

                Me.fUpDowPreMassa(intLoop).Maximum = intIndMax
                Me.fUpDowPreMassa(intLoop).Minimum = intIndMin
                Me.fUpDowPreMassa(intLoop).Increment = dblsngFatorAumento
                Me.fUpDowPreMassa(intLoop).DecimalPlaces = intMultiplicador

                Me.fUpDowSetPoint(intLoop).Maximum = intIndMax
                Me.fUpDowSetPoint(intLoop).Minimum = intIndMin
                Me.fUpDowSetPoint(intLoop).Increment = dblsngFatorAumento
                Me.fUpDowSetPoint(intLoop).DecimalPlaces = intMultiplicador

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause and an empty body, so calling it has no effect. The same
    ''' holds for the other empty handlers below that lack a Handles clause.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = String.Empty

    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs)

    End Sub


    Private Sub dgViewLin_CellContentClick(ByVal sender As System.Object, _
                                           ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellLeave(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal sender As System.Object, _
                                         ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal sender As System.Object, _
                                          ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal sender As System.Object, _
                                          ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_KeyPress(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    ''' <summary>
    ''' Runs for cmbTRFaixa1 and reads the stored RTTYP1 code every time, so the selection can be
    ''' compared with what is saved.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged

        Dim intTRFaixaIndice1 As Integer = 0
        Dim intTRReferenciaIndice1 As Integer = 0

        Dim intTRFaixaDB As Integer = 0

        Dim intTotal As Integer = 0
        Dim strFileNamewithoutExtension As String = ""
        Sub_GetIDandNomeEqui(intTotal, strFileNamewithoutExtension)

        ' A missing code comes back as -1, which matches no branch below, so the expected indexes
        ' stay 0 and 0.
        Dim strSQL As String = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'RTTYP1' ;"
        Dim sngValue As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        intTRFaixaDB = CInt(sngValue)

        cmbTRReferencia1.Enabled = True

        ' The limit controls nUpDwnLHigh1 and nUpDwnLLow1 are editable only while reference index
        ' 1 is selected; the reference handler applies the same rule.
        If cmbTRReferencia1.SelectedIndex = 1 Then
            nUpDwnLHigh1.Enabled = True
            nUpDwnLLow1.Enabled = True
        Else
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
        End If


        ''////////////////////////////////////////////////////
        ''Alterando uma coisa altera tb a outra nao deixa consituir zero contigencia
        If Me.cmbTRFaixa1.Focused Then
            ''////////////////////////////////////////////////////
            ''Faixa e referencia de acordo com arquivo de configuração

            If intTRFaixaDB = 0 Then ''Faixa  -5 +5V ou 0 _10 V na saída de corrente 4-20 mA
                ' The stored code packs both combos as range index times 2 plus reference index.
                ' Code 2 means range 1 with reference 0, and code 3 means range 1 with reference
                ' 1.
                intTRFaixaIndice1 = 0
                intTRReferenciaIndice1 = 0
            ElseIf intTRFaixaDB = 1 Then ''Faixa  0 +5V ou 0 +10 V na saída de corrente 4-20 mA
                intTRFaixaIndice1 = 0
                intTRReferenciaIndice1 = 1
            ElseIf intTRFaixaDB = 2 Then ''Faixa  -10 +10V na saída de corrente 0-20 mA
                intTRFaixaIndice1 = 1
                intTRReferenciaIndice1 = 0
            ElseIf intTRFaixaDB = 3 Then ''Faixa  0 +20V na saída de corrente 0-20 mA
                intTRFaixaIndice1 = 1
                intTRReferenciaIndice1 = 1

            End If
            ''Verifica se dados mudaram em relação aos armazenados no dataBase. Se sim aciona botão salvar.
            If Not (cmbTRFaixa1.SelectedIndex = intTRFaixaIndice1) Or Not _
                (cmbTRReferencia1.SelectedIndex = intTRReferenciaIndice1) Then

                ' A change is flagged only when the combo has focus, meaning the user made it, and
                ' only while a file is open or has been saved. Selection changes made by code
                ' during loading therefore do not mark the file.
                If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                    frmMain.Sub_IndicarMudanca(True) ''Arquivo alterado
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the range handler for cmbTRReferencia1. It toggles the limit controls first, then
    ''' compares both combos with the stored RTTYP1 code under the same focus and file-status
    ''' conditions.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia1.SelectedIndexChanged

        If cmbTRReferencia1.SelectedIndex = 1 Then
            nUpDwnLHigh1.Enabled = True
            nUpDwnLLow1.Enabled = True
        Else
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
        End If

        Dim intTRFaixa1 As Integer = 0
        Dim intTRReferencia1 As Integer = 0

        Dim intTRFaixaDB As Integer = 0

        Dim intTotal As Integer = 0
        Dim strFileNamewithoutExtension As String = ""
        Sub_GetIDandNomeEqui(intTotal, strFileNamewithoutExtension)

        Dim strSQL As String = "SELECT * FROM [" & strFileNamewithoutExtension & "_Config] WHERE Mnemonico = 'RTTYP1' ;"
        Dim sngValue As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        intTRFaixaDB = CInt(sngValue)

        ''////////////////////////////////////////////////////
        ''Alterando uma coisa altera tb a outra nao deixa consituir zero contigencia
        If Me.cmbTRReferencia1.Focused Then
            ''////////////////////////////////////////////////////
            ''Faixa e referencia de acordo com arquivo de configuração

            If intTRFaixaDB = 0 Then ''Faixa  -5 +5V ou 0 _10 V na saída de corrente 4-20 mA
                intTRFaixa1 = 0
                intTRReferencia1 = 0
            ElseIf intTRFaixaDB = 1 Then ''Faixa  0 +5V ou 0 +10 V na saída de corrente 4-20 mA
                intTRFaixa1 = 0
                intTRReferencia1 = 1
            ElseIf intTRFaixaDB = 2 Then ''Faixa  -10 +10V na saída de corrente 0-20 mA
                intTRFaixa1 = 1
                intTRReferencia1 = 0
            ElseIf intTRFaixaDB = 3 Then ''Faixa  0 +20V na saída de corrente 0-20 mA
                intTRFaixa1 = 1
                intTRReferencia1 = 1
            End If
            ''Verifica se dados mudaram em relação aos armazenados no dataBase. Se sim aciona botão salvar.
            If Not (cmbTRFaixa1.SelectedIndex = intTRFaixa1) Or Not _
                 (cmbTRReferencia1.SelectedIndex = intTRReferencia1) Then
                ''Cuidado : So pode aciona a mudanca de dados quando nao estiver carregando arquivo.ao carregar 
                ''tb gera eventos que não são de entrada do usuario. 
                If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                    frmMain.Sub_IndicarMudanca(True) ''Arquivo alterado
                End If
            End If
        End If
    End Sub


    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh1.ValueChanged
        Dim snghighvalue As Single = CSng(nUpDwnLHigh1.Value)


        ' Accepts values from -30000 to 30000 (3 × 10^4). Anything else shows the string fetched
        ' at 225 plus gintLanguage and resets the control to 0. That reset raises ValueChanged
        ' again, and 0 passes the check.
        If snghighvalue <= (Math.Pow(10, 4) * 3) And snghighvalue >= (Math.Pow(10, 4) * -3) Then
            ''Nada

        Else
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            nUpDwnLHigh1.Value = 0
        End If

    End Sub

    Private Sub dgTot_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub


    ''' <summary>
    ''' Wired to the form's LostFocus event, and panelConfigCanal_Paint below is wired to Paint, but
    ''' both bodies are empty, so neither event does anything here.
    ''' </summary>
    Private Sub frmWCC201_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub dgViewLin_CellContentClick_1(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
