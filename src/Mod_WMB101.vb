' Reads WMB101 settings from the Jet databases Trab.mdb and Constante.mdb, turns them into display
' text and form updates, and writes a stored configuration to the device as Modbus frames.
' funblnUpdateStatusALarm and MDBFunStr_GetValueDisplayWMB101 pull values keyed by mnemonic and
' push them into whichever WMB101 forms are open. MKM_FunIntGetIndexUpdDisplay supplies the index
' that drives the config form's display. FunBln_DownConfigWMB101 checks firmware version limits,
' sends the rows of the equipment's _Config table whose Escrita field is True as single-register
' writes, and finishes with the configuration name and date-time block, driving the progress form
' and status bar as it goes. Throughout, -1 from a lookup is treated as a failed read, and Option
' Compare Text makes string comparisons here, such as the mnemonic tests, case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports DAO
Module Mod_WMB101
    ''' <summary>
    ''' Reads four status values from WMB101_Modbus and pushes them to any open WMB101 status or
    ''' config forms. Returns True unless a read yields -1 or another exception occurs; in that case
    ''' the message is shown and False is returned.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim STAUX As Integer = 0
        Dim SRAUX As Integer = 0
        Dim REL1AUX As Integer = 0
        Dim ITAAUX As Integer = 0
        Dim pstrSQLComand As String = String.Empty
        Dim pstrMnemonicoaux As String = String.Empty
        Dim pintOffsetaux As Integer = 0

        funblnUpdateStatusALarm = True

        Try
            ' Each pass first stores the value read on the previous pass and then queries the next
            ' mnemonic, so the stored value is one case behind the query. SRAUX receives the SED
            ' value, STAUX the SRA value, REL1AUX the STA value and ITAAUX the REL value, and case
            ' 4 stores its value and leaves before any fifth query.
            For i As Integer = 0 To 4

                Select Case i
                    Case 0
                        pstrMnemonicoaux = "SED"
                    Case 1
                        ' A -1 from the previous read aborts the whole update through the Catch
                        ' below, so no form is updated with a partial set.
                        If pintOffsetaux <> -1 Then
                            SRAUX = pintOffsetaux
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If

                        pstrMnemonicoaux = "SRA"
                    Case 2
                        If pintOffsetaux <> -1 Then
                            STAUX = pintOffsetaux
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If

                        pstrMnemonicoaux = "STA"
                    Case 3
                        If pintOffsetaux <> -1 Then
                            REL1AUX = pintOffsetaux
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If

                        pstrMnemonicoaux = "REL"
                    Case 4
                        If pintOffsetaux <> -1 Then
                            ITAAUX = pintOffsetaux
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If

                        Exit For

                End Select

                ' The mnemonic is always one of the fixed literals chosen above, so concatenating
                ' it into the SQL adds no outside text.
                pstrSQLComand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = '" & pstrMnemonicoaux & "' ;"

                ' The result is held in an Integer, and -1 is the failure mark that the next pass
                ' tests.
                pintOffsetaux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLComand, "Mnemonico")

            Next

            ' Forms are touched only when they are open, so with none open the call just performs
            ' the reads.
            If MGE_CheckIsFormOpened("frmWMB101_MonitoraStatus") Then
                frmWMB101_MonitoraStatus.AtualizaLeds(SRAUX, STAUX, REL1AUX, ITAAUX)  'obs: ordem dos OFFSETS devem ser alterada de acordo com a ordem que ficou na memória!
            End If

            If MGE_CheckIsFormOpened("frmWMB101_Config") Then
                ' MKM_FunIntGetIndexUpdDisplay runs its own INDEX query here and passes -1 on to
                ' the form when that read fails.
                Call frmWMB101_Config.Sub_AtualizaDisplay(MKM_FunIntGetIndexUpdDisplay)

                ' The config form gets only three of the four values; STAUX is not passed to it.
                Call frmWMB101_Config.Sub_AtualizaLedsStatus(SRAUX, ITAAUX, REL1AUX)
            End If

            If MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
                ' Only REL1AUX, which holds the STA reading as traced above, reaches this form.
                Call frmWMB101_ConfigR.Sub_AtualizaInfAutoManual(REL1AUX)
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' The result was set True at the start, so this is the only path that returns False.
            funblnUpdateStatusALarm = False
        End Try
    End Function
    ''' <summary>
    ''' Looks up the Offset column of WMB101_Config for one mnemonic. Returns -1 when the column is
    ''' null, when no row matches, or when any step throws.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetWMB101(ByVal pstrMnemonico As String) As Integer
        Dim mConnect As New OleDb.OleDbConnection
        Dim mCmd As New OleDb.OleDbCommand
        Dim DBReader As OleDbDataReader = Nothing

        Try

            mConnect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            If mConnect.State = ConnectionState.Closed Then
                mConnect.Open()
            End If

            mCmd.Connection = mConnect
            ' OleDb binds ? placeholders by position, so the parameter name is not matched against
            ' the SQL; the mnemonic travels as a parameter rather than as SQL text.
            mCmd.CommandText = "SELECT * FROM WMB101_Config WHERE Mnemonico = ?; "
            mCmd.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)

            DBReader = mCmd.ExecuteReader()

            ' Read's result is not checked. With no matching row, reading the field throws and the
            ' Catch returns -1; with several matches, only the first row read is used.
            DBReader.Read()

            If Not IsDBNull(DBReader("Offset")) Then
                MDBFunInt_GetOffsetWMB101 = DBReader("Offset")

            Else

                MDBFunInt_GetOffsetWMB101 = -1
            End If

        Catch ex As Exception
            MDBFunInt_GetOffsetWMB101 = -1
        Finally
            ' Finally runs on every path, so the reader is closed and the command and connection
            ' are disposed even after an error.
            If DBReader IsNot Nothing Then DBReader.Close()
            mCmd.Dispose()
            mConnect.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Returns the INDEX value from WMB101_Modbus, or -1 when the read returns -1; both branches
    ''' pass the read value through.
    ''' </summary>
    Public Function MKM_FunIntGetIndexUpdDisplay() As Integer
        'função retorna o valor INDEX
        Dim pstrSQLComand As String
        Dim pintOffsetaux As Integer = 0

        pstrSQLComand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'INDEX' ;"

        pintOffsetaux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLComand, "Mnemonico")

        If pintOffsetaux <> -1 Then
            MKM_FunIntGetIndexUpdDisplay = pintOffsetaux
        Else
            MKM_FunIntGetIndexUpdDisplay = -1
        End If

    End Function
    ''' <summary>
    ''' Turns a display index into the text shown on the config screen and, in most branches, also
    ''' sets frmWMB101_Config's title. The result is a String, so every failure comes back as the
    ''' text "-1", and callers must compare against that.
    ''' </summary>
    Public Function MDBFunStr_GetValueDisplayWMB101(ByVal pintValorIndex As Integer) As String
        Dim pstrSQLCommand As String = String.Empty
        Dim mConnect As OleDb.OleDbConnection = Nothing
        Dim mCmd As OleDb.OleDbCommand = Nothing
        Dim DBReader As OleDbDataReader = Nothing
        Dim psngValue As Single = 0.0

        Try
            ' Indexes below &HBB8 (3000), negatives included, are readings. Three fixed codes map
            ' to words, values above 1000 are shown whole, and the others are divided by ten: 235
            ' gives 23.5 and 1500 gives 1500.
            If pintValorIndex < &HBB8 Then
                Select Case pintValorIndex
                    Case &H7D0
                        MDBFunStr_GetValueDisplayWMB101 = "OOR"

                    Case &H834
                        MDBFunStr_GetValueDisplayWMB101 = "DIS"

                    Case &H898
                        MDBFunStr_GetValueDisplayWMB101 = "OPE"

                    Case Else
                        If (pintValorIndex > &H3E8) Then
                            MDBFunStr_GetValueDisplayWMB101 = pintValorIndex
                        Else
                            ' The / operator yields a Double, so the tenth is kept; it becomes
                            ' text through the String return, using the current culture's decimal
                            ' separator.
                            MDBFunStr_GetValueDisplayWMB101 = pintValorIndex / 10
                        End If
                End Select

                ' The title becomes OUT for every index below 3000, including the three word
                ' codes.
                frmWMB101_Config.Text = "OUT"

            ElseIf pintValorIndex = &H4101 Then

                ' &H4101 and &H4202 show a fixed label without reading the database.
                MDBFunStr_GetValueDisplayWMB101 = "ID"
                frmWMB101_Config.Text = "ID: Alterando"

            ElseIf pintValorIndex = &H4202 Then

                MDBFunStr_GetValueDisplayWMB101 = "BR"
                frmWMB101_Config.Text = "BR: Alterando"

            ElseIf pintValorIndex = &H4401 Then

                ' Each of the fixed codes from here on reads one mnemonic from WMB101_Modbus and
                ' shows its value. A -1 read returns "-1" and leaves the title untouched, and Exit
                ' Function still runs the Finally block.
                pstrSQLCommand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'DR' ;"
                psngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLCommand, "Mnemonico")

                If psngValue <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = psngValue
                    frmWMB101_Config.Text = "DR"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                    Exit Function
                End If

            ElseIf pintValorIndex = &H2301 Then

                pstrSQLCommand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'SEG' ;"
                psngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLCommand, "Mnemonico")

                If psngValue <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = psngValue
                    frmWMB101_Config.Text = "SEG"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                    Exit Function
                End If
            ElseIf pintValorIndex = &H2401 Then

                pstrSQLCommand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'RAP' ;"
                psngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLCommand, "Mnemonico")

                If psngValue <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = psngValue
                    frmWMB101_Config.Text = "RAP"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                    Exit Function
                End If
            ElseIf pintValorIndex = &H1301 Then

                pstrSQLCommand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'OFS' ;"
                psngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLCommand, "Mnemonico")

                If psngValue <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = psngValue
                    frmWMB101_Config.Text = "OFS"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                    Exit Function
                End If

            ElseIf pintValorIndex = &H3601 Then

                pstrSQLCommand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'SPA' ;"
                psngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLCommand, "Mnemonico")

                If psngValue <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = psngValue
                    frmWMB101_Config.Text = "SPA"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                    Exit Function
                End If

            ElseIf pintValorIndex = &H3501 Then

                pstrSQLCommand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'TEA' ;"
                psngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLCommand, "Mnemonico")

                If psngValue <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = psngValue
                    frmWMB101_Config.Text = "TEA"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                    Exit Function
                End If

            ElseIf pintValorIndex = &H3301 Then

                pstrSQLCommand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'HIS' ;"
                psngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLCommand, "Mnemonico")

                If psngValue <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = psngValue
                    frmWMB101_Config.Text = "HIS"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                    Exit Function
                End If

            ElseIf pintValorIndex = &H1201 Then

                pstrSQLCommand = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'ENC' ;"
                psngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLCommand, "Mnemonico")

                If psngValue <> -1 Then

                    ' For ENC, a value of 0 shows Aut and, unlike the other codes, leaves the
                    ' title as it was.
                    If psngValue = 0 Then
                        MDBFunStr_GetValueDisplayWMB101 = "Aut"
                    Else
                        MDBFunStr_GetValueDisplayWMB101 = psngValue
                        frmWMB101_Config.Text = "ENC"
                    End If
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                    Exit Function
                End If

            Else


                ' Any other index is looked up in WMB101_IndexMenu of Constante.mdb, and the Tela
                ' column supplies both the text and the title.
                mConnect = New OleDb.OleDbConnection
                mCmd = New OleDb.OleDbCommand

                mConnect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"

                If mConnect.State = ConnectionState.Closed Then
                    mConnect.Open()
                End If

                mCmd.Connection = mConnect
                ' The index is an Integer, so it enters the SQL only as digits and an optional
                ' minus sign.
                mCmd.CommandText = "SELECT * FROM WMB101_IndexMenu WHERE [Index] = " & pintValorIndex & ";"

                DBReader = mCmd.ExecuteReader()

                ' As in MDBFunInt_GetOffsetWMB101, an index with no row makes the field read
                ' throw, and the Catch returns "-1".
                DBReader.Read()

                If Not IsDBNull(DBReader("Tela")) Then
                    MDBFunStr_GetValueDisplayWMB101 = DBReader("Tela")
                    frmWMB101_Config.Text = DBReader("Tela")
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If

            End If

        Catch ex As Exception
            MDBFunStr_GetValueDisplayWMB101 = -1
        Finally
            If DBReader IsNot Nothing Then DBReader.Close()
            ' Only the last branch creates the command and connection, hence the Nothing checks.
            If mCmd IsNot Nothing Then mCmd.Dispose()
            If mConnect IsNot Nothing Then mConnect.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Writes the stored configuration to the device one register at a time, then sends the
    ''' configuration name and date-time block. Returns True only when every frame is acknowledged;
    ''' each failure path shows a message, closes the progress form, hides the status bar and
    ''' restores the cursor before returning False.
    ''' </summary>
    Public Function FunBln_DownConfigWMB101() As Boolean

        Dim pblnValidaFunCheck As Boolean = False
        Dim mntTentaEnvioI As Integer = 0
        Dim mntTentaEnvio As Integer = 0
        Dim pintContador As Integer = 0
        Dim pintIndex As Integer = 0
        Dim pstrMnemonico As Integer = 0
        Dim pstrAux As Integer = 0
        Dim x As Integer = 0
        Dim pintOffsetaux As Integer = 0
        Dim pstrAuxValor As Integer = 0
        Dim pstrValue As Integer = 0
        Dim pstrOffset As Integer = 0
        Dim pintIndexPonto As Integer = 0
        Dim pintTemPonto As Integer = 0
        Dim pbytNumBytes As Short = 0
        Dim pintTxCount As Integer = 0

        'Protocol version of equipment
        Dim pintMajorVersion As Integer = 0
        Dim pintMinorVersion As Integer = 0
        Dim pintAditionalVersion As Integer = 0

        Dim Modbusrx As String = CStr(0)
        Dim Modbustx As String = CStr(0)
        Dim pstrSQLComand As String = CStr(0)

        Dim prsConfigWMB101 As Recordset = Nothing

        Dim pintIDEqui As Integer = 0
        Dim pstrNameEqui As String = ""

        Try
            ' Set to False first, so every early Exit Function, including the version refusals
            ' below, reports failure.
            FunBln_DownConfigWMB101 = False

            System.Windows.Forms.Application.UseWaitCursor = True  'Atribui o Wait Cursor a todos os Controloes

            'Get equipment version
            Dim functionReturnValue As Boolean = FunGetFirmwareVersion(pintMajorVersion, pintMinorVersion, pintAditionalVersion)   'Get versão de firmware

            ' The minor number is compared only below major 2. A device below minor 3 is refused
            ' when the CAS value has bit &H10 set.
            If pintMajorVersion < 2 AndAlso pintMinorVersion < 3 Then

                'CHECA SE EQUIPAMENTO POSSUI FUNÇÃO NOVA OU NÃO EX.:(ALARME ISA)
                pstrSQLComand = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'CAS' ;"
                ' When this read returns -1, the check is skipped and the download continues.
                Dim psngValorAuxWMB101 As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLComand, "Mnemonico")

                If psngValorAuxWMB101 <> -1 Then 'função retorna o próprio offset para caso de commlocal
                    'HABIL. ALARME ISA NÃO EXISTE NA VERSÃO MENOR QUE 3
                    If (CLng(psngValorAuxWMB101) And &H10) = &H10 Then
                        MsgBox("Versão de firmware incompatível. Equipamento desatualizado. É necessário ter uma versão de WMB-101 mais atualizada, a versão Minor deve ser >=3.", MsgBoxStyle.Critical)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

            End If

            'Checa a versao do Firmware do WMB-101
            functionReturnValue = FunGetFirmwareVersion(pintMajorVersion, pintMinorVersion, pintAditionalVersion)

            ' Below major 2 and minor 4, a FRA value of exactly 16 is refused.
            If pintMajorVersion < 2 AndAlso pintMinorVersion < 4 Then

                'CHECA SE EQUIPAMENTO POSSUI FUNÇÃO NOVA OU NÃO EX.:(ALARME ISA)
                pstrSQLComand = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'FRA' ;"
                Dim psngValorAuxWMB101 As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLComand, "Mnemonico")

                If psngValorAuxWMB101 <> -1 Then 'função retorna o próprio offset para caso de commlocal

                    If psngValorAuxWMB101 = 16 Then
                        MsgBox("Versão de firmware incompatível. Equipamento desatualizado. Esta versão não possui a função 'RELE DE SAÍDA --> Associar ao setpoint em modo manual'. É necessário ter uma versão Minor >=4.", MsgBoxStyle.Critical)

                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function
                    End If

                End If

            End If


            'Pega nome da Configuração e Data e Hora de Gravação do arquivo no Equip
            Dim pstrGravaDataConfig As String = ""
            Dim pstrNomeEquipamento As String = ""
            Dim pstrGravaDataHoraConfig As String = ""

            ' The two strings are joined below into the payload of the final write, and the
            ' payload's length sizes that frame.
            Call Sub_GetConfigurationNameAndDataTime(pstrGravaDataConfig, pstrNomeEquipamento)

            'Junta Nome da Configuração e Data Hora de Gravação em uma única string
            pstrGravaDataHoraConfig = pstrGravaDataConfig & pstrNomeEquipamento

            Call Sub_GetIDandNomeEqui(pintIDEqui, pstrNameEqui)
            ' pstrNameEqui chooses the table, so the rows come from that equipment's _Config.
            ' Escrita = -1 matches the Jet True value, so only rows flagged that way are sent.
            pstrSQLComand = "SELECT * FROM " & pstrNameEqui & "_Config Where Escrita = -1 ;"
            prsConfigWMB101 = gdbTrab.OpenRecordset(pstrSQLComand, RecordsetTypeEnum.dbOpenDynaset)

            Dim pintContConfigWMB101 = 0

            If prsConfigWMB101.EOF = False Then
                ' A DAO dynaset reports its full RecordCount only after MoveLast, so the cursor
                ' goes to the end to count and then back to the first row before sending. An empty
                ' set keeps the count at 0, and the loop below never runs.
                prsConfigWMB101.MoveLast()
                pintContConfigWMB101 = prsConfigWMB101.RecordCount
                prsConfigWMB101.MoveFirst()  'Retorna para o início
            End If

            System.Windows.Forms.Application.UseWaitCursor = True  'Atribui o Wait Cursor a todos os Controloes
            frmPrgBar.Show()  'exibe a barra de progresso

            'Seta as Propriedades para habilitar a barra 
            sub_EnableImg(True)
            With frmPrgBar
                .imgRXOff.BringToFront()
            End With
            ' The bar has one step per row plus one for the name and date-time write; for example,
            ' 12 rows give a maximum of 13.
            sub_SettingPartProg(1, pintContConfigWMB101 + 1)
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = pintContConfigWMB101 + 1

            Dim pintValorAux As Single = 0
            Dim pintValorAux2 As Single = 0

            ' PDCI and PDCO give the decimal places used to scale values: PDCO applies to IHCO,
            ' ILCO and OUT, and PDCI to every other row. Both are read once, before the loop.
            pstrSQLComand = "SELECT * FROM [" & pstrNameEqui & "_Config] WHERE Mnemonico = 'PDCI' ;"
            pintValorAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLComand, "Mnemonico")

            pstrSQLComand = "SELECT * FROM [" & pstrNameEqui & "_Config] WHERE Mnemonico = 'PDCO' ;"
            pintValorAux2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLComand, "Mnemonico")

            'Seta imagens
            frmMain.sbStatusBar_Panel3.Visible = True
            Dim pintBarProgValue As Long = 0
            Dim pintNovoValor As Integer = 0

            Do While (prsConfigWMB101.EOF = False)   'Loop Geral para retirar um por um os parâmetros do banco de dados para enviar ao WMB-101

                sub_RxTxImg(False)  'Sem Imagens sendo atualizadas (Rx e Tx)

                ' The bar advances for every row, including a skipped AMR row, so it reaches the
                ' row count when the loop ends.
                pintBarProgValue = pintBarProgValue + 1

                'Atualiza a Barra de Progresso
                Call sub_UpdatePrgBar(pintBarProgValue, False)
                frmMain.sbStatusBar_Panel3.Value = pintBarProgValue

                ' The offset is the register address and is split into high and low bytes in the
                ' frame below.
                pstrOffset = prsConfigWMB101.Fields("Offset").Value   'Pega o Offset Hexadecimal
                If Not IsDBNull(prsConfigWMB101.Fields("Valor").Value) Then 'Verifica se o Valor do Database está nulo
                    pstrValue = prsConfigWMB101.Fields("Valor").Value 'Retira os Valores do Banco
                Else
                    ' A null Valor is treated as 0 for the AMR test; the scaling below reads the
                    ' field again.
                    pstrValue = 0
                End If

                ' MDBFunInt_GetOffsetWMB101 reads WMB101_Config on each row, whatever pstrNameEqui
                ' is. A row at the AMR offset whose value is 0 sends nothing and goes straight to
                ' MoveNext.
                If (pstrOffset = MDBFunInt_GetOffsetWMB101("AMR")) And pstrValue = 0 Then

                Else
                    If (prsConfigWMB101.Fields("Mnemonico").Value = "IHCO") Or (prsConfigWMB101.Fields("Mnemonico").Value = "ILCO") Or (prsConfigWMB101.Fields("Mnemonico").Value = "OUT") Then
                        pintIndexPonto = pintValorAux2
                    Else
                        pintIndexPonto = pintValorAux
                    End If

                    'Retira o Ponto Flutuante dos Valores
                    If prsConfigWMB101.Fields("Valor").Value < &H8000 Then

                        'Verifica se tem ponto flutuante
                        If prsConfigWMB101.Fields("TemPontoDecimal").Value Then

                            'Acha quantas casas decimais a variável tem
                            Select Case pintIndexPonto
                                'Calcula os valores para envio
                                Case 0
                                    ' Scaling by ten to the number of places turns the stored
                                    ' decimal into the integer the register holds: 12.5 with one
                                    ' place gives 125. pstrValue is an Integer, so any remaining
                                    ' fraction is rounded on assignment, and a places value
                                    ' outside 0 to 3 leaves the value read above unscaled.
                                    pstrValue = prsConfigWMB101.Fields("Valor").Value * 1
                                Case 1
                                    pstrValue = prsConfigWMB101.Fields("Valor").Value * 10
                                Case 2
                                    pstrValue = prsConfigWMB101.Fields("Valor").Value * 100
                                Case 3
                                    pstrValue = prsConfigWMB101.Fields("Valor").Value * 1000
                            End Select
                        Else
                            ' Without the decimal flag, SPA and HIS are still multiplied by ten;
                            ' other rows are sent as stored.
                            If (prsConfigWMB101.Fields("Mnemonico").Value = "SPA") Or (prsConfigWMB101.Fields("Mnemonico").Value = "HIS") Then
                                pstrValue = prsConfigWMB101.Fields("Valor").Value * 10
                            Else
                                pstrValue = prsConfigWMB101.Fields("Valor").Value
                            End If

                        End If

                    Else
                        Dim decValor As Decimal = 0

                        ' Values of &H8000 (32768) and above are taken as 16-bit two's complement,
                        ' giving Valor minus 65536: 65526 gives -10.
                        decValor = ((&H10000 - prsConfigWMB101.Fields("Valor").Value) * -1)

                        'Verifica se tem ponto flutuante
                        If prsConfigWMB101.Fields("TemPontoDecimal").Value Then

                            'Acha quantas casas decimais a variável tem
                            Select Case pintIndexPonto
                                'Calcula os valores para envio
                                Case 0
                                    pstrValue = decValor * 1
                                Case 1
                                    pstrValue = decValor * 10
                                Case 2
                                    pstrValue = decValor * 100
                                Case 3
                                    pstrValue = decValor * 1000
                            End Select

                            ' The scaled negative is wrapped back into 0 to 65535 by adding 65536:
                            ' -10 with one place becomes -100 and then 65436.
                            pstrValue = &H10000 - (pstrValue * -1)
                        Else
                            ' Without decimals, the value makes the round trip unchanged (65526 to
                            ' -10 and back to 65526). The SPA and HIS factor of ten is not applied
                            ' in this range.
                            pstrValue = decValor * 1
                            pstrValue = &H10000 - (pstrValue * -1)
                        End If
                    End If

                    ' Builds a function 6 (write single register) frame: device ID, function,
                    ' address high and low, then value high and low. For example, offset 258 and
                    ' value 125 give the bytes 1, 2, 0, 125 after the ID and function.
                    Modbustx = Chr(gbytID) & Chr(6) & Chr(pstrOffset \ &H100) & Chr(pstrOffset Mod &H100) & Chr(pstrValue \ &H100) & Chr(pstrValue Mod &H100)
                    pbytNumBytes = 8

                    Modbusrx = ""

                    ' Up to gbytNumRetrans + 1 attempts are made per row. A send that reports
                    ' failure ends the whole download at once, without a retry.
                    For mntTentaEnvio = 1 To (gbytNumRetrans + 1)

                        If Not MCO_FunboolEnvRecDado(mntTentaEnvio, Modbustx, Modbusrx, pbytNumBytes, False, 50) Then

                            MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                            frmPrgBar.Close()
                            System.Windows.Forms.Application.UseWaitCursor = False  'Devolve o cursor
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function                 'Para o processo de conexão que falhou
                        End If

                        Call MCO_Sub_GeraCRC_TCP_Com(Modbusrx)

                        ' A reply of two characters or fewer is neither accepted nor rejected
                        ' here; it falls to the ElseIf, which ends the download only on the last
                        ' attempt and otherwise lets the frame be sent again.
                        If Len(Modbusrx) > 2 Then     'Gera um CRC e testa se OK

                            If MCO_funbool_ComparaCRC(Modbusrx) Then 'Testa o CRC
                                ' Any CRC-valid reply whose function byte is not &H86, the Modbus
                                ' exception reply to function 6, counts as success and moves on to
                                ' the next row.
                                If Not Asc(Mid(Modbusrx, 2, 1)) = &H86 Then
                                    Exit For
                                Else
                                    If Asc(Mid(Modbusrx, 2, 1)) = &H86 Then
                                        ' Exception code 6 is the Modbus busy code and gets its
                                        ' own message; other codes are shown by number. Either way
                                        ' the download stops.
                                        If Asc(Mid(Modbusrx, 3, 1)) = 6 Then
                                            MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", MsgBoxStyle.Information)
                                        Else
                                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(Modbusrx, 3, 1)) & "", MsgBoxStyle.Information)
                                        End If
                                    End If

                                    System.Windows.Forms.Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False

                                    Exit Function
                                End If
                            Else
                                ' A CRC mismatch is not retried; it ends the download.
                                MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function
                            End If

                        ElseIf mntTentaEnvio > gbytNumRetrans Then

                            MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function
                        End If

                    Next

                End If

                prsConfigWMB101.MoveNext()

            Loop

            ' This fills the extra progress step reserved above, before the final write.
            pintBarProgValue = pintBarProgValue + 1

            'Atualiza a Barra de Progresso
            Call sub_UpdatePrgBar(pintBarProgValue, False)
            frmMain.sbStatusBar_Panel3.Value = pintBarProgValue

            'Checa a versao do Firmware do WMB-101
            functionReturnValue = FunGetFirmwareVersion(pintMajorVersion, pintMinorVersion, pintAditionalVersion)

            ' Firmware 1.1 and later, and any major version of 2 or above, use the function 16
            ' (write multiple registers) form at address &HAAAA; older firmware gets the ID, a
            ' literal A and the raw string. A 20-character string gives register count bytes 0 and
            ' 10 and a byte count of 20.
            If pintMajorVersion >= 2 Or (pintMajorVersion = 1 And pintMinorVersion >= 1) Then   'Apenas Equipamentos que suportam Gravação do Nome da Configuração e Data Hora Gravação
                Modbustx = Chr(gbytID) & Chr(&H10) & Chr(&HAA) & Chr(&HAA) & Chr((Len(pstrGravaDataHoraConfig) / 2) / &H100) & Chr((Len(pstrGravaDataHoraConfig) / 2) Mod &H100) & Chr(Len(pstrGravaDataHoraConfig)) & pstrGravaDataHoraConfig
                pbytNumBytes = 6
            Else
                Modbustx = Chr(gbytID) & "A" & pstrGravaDataHoraConfig
                pbytNumBytes = 4
            End If

            Modbusrx = ""

            For mntTentaEnvio = 1 To (gbytNumRetrans + 1)

                ' The retry pattern is the same as in the row loop, with 0 instead of 50 as the
                ' last argument.
                If Not MCO_FunboolEnvRecDado(mntTentaEnvio, Modbustx, Modbusrx, pbytNumBytes, False, 0) Then

                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False  'Devolve o cursor
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Exit Function                 'Para o processo de conexão que falhou
                End If

                ' DoEvents lets pending window messages run between attempts, but only when
                ' gbytTipoConexao is below 2.
                If gbytTipoConexao < 2 Then System.Windows.Forms.Application.DoEvents()

                Call MCO_Sub_GeraCRC_TCP_Com(Modbusrx)

                If Len(Modbusrx) > 2 Then     'Gera um CRC e testa se OK

                    If MCO_funbool_ComparaCRC(Modbusrx) Then 'Testa o CRC

                        ' In this loop a reply is refused when its function byte has the high bit
                        ' set. A 193 reply falls through to the retry count below and is sent again
                        ' until the attempts run out; any other such reply ends the download.
                        If (Asc(Mid(Modbusrx, 2, 1)) And &H80) = 0 Then
                            Exit For
                        Else

                            If Asc(Mid(Modbusrx, 2, 1)) <> 193 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(Modbusrx, 3, 1)) & "", MsgBoxStyle.Information)
                                System.Windows.Forms.Application.UseWaitCursor = False  'Seta o cursor se estiver ligado
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function
                            End If
                        End If
                    Else

                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function
                    End If

                End If

                ' This check is reached after every attempt that did not exit, including short
                ' replies and 193 replies, so the last such attempt ends the download with a
                ' message.
                If mntTentaEnvio > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False  'Devolve o cursor
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Exit Function
                End If
            Next

            frmPrgBar.Close()   'Fecha a barra de progresso
            frmMain.sbStatusBar_Panel3.Visible = False
            ' True is set only here, after the final write has been acknowledged.
            FunBln_DownConfigWMB101 = True

            System.Windows.Forms.Application.UseWaitCursor = False  'Devolve o cursor

        Catch
            ' Any exception, whether from a database read, a frame build or a form call, ends here
            ' with message 99, and the function returns the False set at its start.
            MsgBox(GetStrings(99 + gintLanguage))
            frmPrgBar.Close()   'Fecha a barra de progresso
            frmMain.sbStatusBar_Panel3.Visible = False
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Function

        Finally
            ' The recordset is closed on every exit, including the Exit Function paths, since
            ' Finally runs for those too.
            If prsConfigWMB101 IsNot Nothing Then prsConfigWMB101.Close()
        End Try

    End Function
    ''' <summary>
    ''' Writes a value into the Valor column of WMB101_Config for one mnemonic through gdbTrab.
    ''' Returns 1 unless Execute throws.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigWMB101(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Try
            'o retorno pode ser 0 para operacao sem sucesso, ou caso seja 1 é sucesso
            'pstrMnemonico: nome do mnemonico 
            'psngValue: valor que sera escrito no banco de dados

            MDBFunInt_UpdateConfigWMB101 = 1
            ' The Single is concatenated as quoted text formatted by the current culture, and
            ' quotes in the mnemonic are doubled so it stays one literal. A mnemonic that matches
            ' no row raises no error and still returns 1.
            gdbTrab.Execute("UPDATE WMB101_Config SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception
            'Altera erro para 0 para indicar falha no update
            MDBFunInt_UpdateConfigWMB101 = 0
        End Try
    End Function
    ''' <summary>
    ''' Appends one row to WMB101_Grafico and returns the number of rows inserted, or 0 on any
    ''' error.
    ''' </summary>
    Public Function MDBFunInt_UpdateHistoricoWMB101() As Integer
        ' Static keeps the counter for the life of the application, so the first call writes 1 and
        ' the next writes 2. The counter is incremented before the insert, so a failed insert
        ' still uses up a number.
        Static pintSequencia As Integer = 0
        Dim mConnect As New OleDb.OleDbConnection
        Dim mCmd As New OleDb.OleDbCommand
        Try

            pintSequencia = pintSequencia + 1
            mConnect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            If mConnect.State = ConnectionState.Closed Then
                mConnect.Open()
            End If

            mCmd.Connection = mConnect
            ' Sequencia and Index are always 1. The counter goes into IndexTotal and Now into
            ' Date_Time, both as quoted text, so the date format follows the current culture.
            mCmd.CommandText = "INSERT INTO WMB101_Grafico (Sequencia, [Index], IndexTotal, Date_Time) VALUES (1,1, '" & pintSequencia & "', '" & System.DateTime.Now & "'); "
            MDBFunInt_UpdateHistoricoWMB101 = mCmd.ExecuteNonQuery
            mCmd.Dispose()
            mConnect.Dispose()
        Catch ex As Exception
            MDBFunInt_UpdateHistoricoWMB101 = 0
        Finally
            mCmd.Dispose()
            mConnect.Dispose()
        End Try
    End Function
End Module
