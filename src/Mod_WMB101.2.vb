' Reads and writes the WMB101 device's working data in the Trab.mdb Access database and drives the
' Modbus download of its configuration. A status scan reads four status mnemonics from
' WMB101_Modbus and pushes them to whichever WMB101 forms are open. The display helpers turn a
' numeric menu index into the text and title shown on the configuration form. The download routine
' checks firmware compatibility, walks every config row flagged for writing, scales each value by
' the decimal selector from PDCI or PDCO, sends it as a Modbus function-6 frame with retries, and
' ends with one save command carrying the configuration name and timestamp. Lookups here treat -1
' as not found or failed, and shared state lives in globals such as gstrAppPathDB, gdbTrab, gbytID
' and gbytNumRetrans.
Option Compare Text
Option Explicit On
Module Mod_WMB101
    '================================================================================================================================================================================================================================
    '================================================================================================================================================================================================================================
    'INICIO Rotinas referente ao processo de D/L e U/L
    '================================================================================================================================================================================================================================
    '================================================================================================================================================================================================================================
    Public Function funblnUpdateStatusALarm() As Boolean
        '-------------------------------------------------------------------
        'Função : Fará a uma varredura a cada segundo atualizando o status 
        '         de alarme dos equipamentos
        '-------------------------------------------------------------------
        Dim intSED As Integer = 0
        ' intSED, intSRA, intSTA and intRL receive the four status values in the order the loop
        ' below fetches them: SED, SRA, STA, then REL.
        Dim intSRA As Integer = 0
        Dim intSTA As Integer = 0
        Dim intRL As Integer = 0
        Dim strSqlStatusErro As String = String.Empty
        Dim strMnemonico As String = String.Empty
        ' intAux carries the previous iteration's lookup result into the next one, where it is
        ' checked and stored. Its starting 0 is never checked, because case 0 only sets the first
        ' mnemonic.
        Dim intAux As Integer = 0
        ' Starts as True. Only the Catch sets False, so any failed lookup or any exception from a
        ' form update makes the function return False.
        funblnUpdateStatusALarm = True

        Try

            ' The loop is shifted by one step: each pass stores the result of the query made on
            ' the previous pass, then sets the next mnemonic. Trace: l=0 queries SED; l=1 stores
            ' SED and queries SRA; l=2 stores SRA and queries STA; l=3 stores STA and queries REL;
            ' l=4 stores REL and leaves. Four queries run in all.
            For l As Integer = 0 To 4 Step 1
                Select Case l
                    Case 0
                        strMnemonico = "SED"
                    Case 1
                        ' A -1 lookup result throws inside the Try, so the scan stops before any
                        ' form is updated and the Catch reports the error.
                        If intAux <> -1 Then
                            intSED = intAux
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If
                        strMnemonico = "SRA"
                    Case 2
                        If intAux <> -1 Then
                            intSRA = intAux
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If
                        strMnemonico = "STA"
                    Case 3
                        If intAux <> -1 Then
                            intSTA = intAux
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If
                        strMnemonico = "REL"
                    Case 4
                        If intAux <> -1 Then
                            intRL = intAux
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If
                        ' Exit For leaves before the query at the bottom of the loop, so no fifth
                        ' lookup runs after REL is stored.
                        Exit For
                End Select

                strSqlStatusErro = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = '" & strMnemonico & "' ;"
                ' The lookup result is stored in an Integer, so a fractional value is rounded on
                ' assignment. A -1 is caught as a failure on the next pass.
                intAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
            Next
            ' Each form is touched only when MGE_CheckIsFormOpened reports it open. The same scan
            ' values go to several forms: MonitoraStatus gets all four, Config gets SED, REL and
            ' STA in that order, and ConfigR gets only STA.
            If MGE_CheckIsFormOpened("frmWMB101_MonitoraStatus") Then
                frmWMB101_MonitoraStatus.AtualizaLeds(intSED, intSRA, intSTA, intRL)
            End If
            If MGE_CheckIsFormOpened("frmWMB101_Config") Then
                ' MKM_FunIntGetIndexUpdDisplay runs one more database query on each scan. Its -1
                ' failure value is passed to the form unchanged.
                frmWMB101_Config.Sub_AtualizaDisplay(MKM_FunIntGetIndexUpdDisplay)
                frmWMB101_Config.Sub_AtualizaLedsStatus(intSED, intRL, intSTA)
            End If
            If MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
                frmWMB101_ConfigR.Sub_AtualizaInfAutoManual(intSTA)
            End If

        Catch ex As Exception
            ' Any failure shows a critical message box with the full exception text. A scan that
            ' keeps failing therefore shows a box on every run.
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
            funblnUpdateStatusALarm = False
        End Try

    End Function
    '========================================================================================================
    '========================================================================================================
    '========================================================================================================
    '========================================================================================================
    '========================================================================================================
    Public Function MDBFunInt_GetOffsetWMB101(pstrMnemonico As String) As Integer
        '---------------------------------------------------------------------------------------
        'pstrMnemonico->Mnenonico da tabela 
        '---------------------------------------------------------------------------------------
        'Função : Consulta o banco de dados WMB101 para obter o offset do Mnemonico
        '[desc_retorno] = [funName]([Param])
        '---------------------------------------------------------------------------------------
        Dim connect As New OleDb.OleDbConnection
        Dim command As New OleDb.OleDbCommand
        Try
            ' A new connection is opened on each call. The Jet 4.0 OLE DB provider is available
            ' only to 32-bit processes.
            connect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            If connect.State = ConnectionState.Closed Then connect.Open()
            command.Connection = connect
            ' OleDb binds "?" placeholders by position, not by name. The "@Mnemonico" name is only
            ' a label, and the order of AddWithValue calls is what matters. The offset comes from
            ' WMB101_Config, unlike the status values, which come from WMB101_Modbus.
            command.CommandText = "SELECT * FROM WMB101_Config WHERE Mnemonico = ?; "
            command.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)

            Dim Data_Reader_SQL As OleDb.OleDbDataReader
            Data_Reader_SQL = command.ExecuteReader()
            ' Only the first matching row is read. If no row matches, Read returns False, reading
            ' the column then throws, and the Catch returns -1.
            Data_Reader_SQL.Read()
            If IsDBNull(Data_Reader_SQL("Offset")) = False Then
                ' The Offset column value is converted to Integer on assignment. Callers compare
                ' it with the Offset field of config rows, as the download loop does for "AMR".
                MDBFunInt_GetOffsetWMB101 = Data_Reader_SQL("Offset")
            Else
                MDBFunInt_GetOffsetWMB101 = -1
            End If
            Data_Reader_SQL.Close()
            command.Dispose()
            connect.Dispose()
        Catch ex As Exception
            ' Both a missing row and a connection or query failure give -1, so callers cannot tell
            ' them apart. The Finally disposes the command and connection on every path.
            MDBFunInt_GetOffsetWMB101 = -1
        Finally
            command.Dispose()
            connect.Dispose()
        End Try

    End Function
    '=========================================================================================================
    '=========================================================================================================
    '=========================================================================================================
    '=========================================================================================================
    '=========================================================================================================
    Public Function MKM_FunIntGetIndexUpdDisplay() As Integer
        Dim strSqlStatusErro As String = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'INDEX' ;"
        ' The INDEX row of WMB101_Modbus holds the menu index the configuration display should
        ' show. The lookup result is converted to Integer.
        Dim intValorIndex As Integer = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
        ' Both branches return the lookup value; a -1 failure passes through as -1.
        If intValorIndex <> -1 Then
            MKM_FunIntGetIndexUpdDisplay = intValorIndex
        Else
            MKM_FunIntGetIndexUpdDisplay = -1
        End If

    End Function
    '=========================================================================================================
    '=========================================================================================================
    '=========================================================================================================
    '=========================================================================================================
    '=========================================================================================================
    Public Function MDBFunStr_GetValueDisplayWMB101(pintValorIndex As Integer) As String
        ' The function returns a String, so every numeric assignment below, including -1, is
        ' converted to text using the current culture.
        Try
            Dim strSqlStatusErro As String = String.Empty
            Dim sngAux As Single = 0

            ' Indexes below 3000 are process values shown directly. Indexes 3000 and above are
            ' menu parameters, either handled by the fixed branches below or looked up in
            ' WMB101_IndexMenu. For every index below 3000, the form title becomes "OUT".
            If pintValorIndex < 3000 Then
                Select Case pintValorIndex
                    ' 2000, 2100 and 2200 are fixed status codes shown as the three-letter texts
                    ' OOR, DIS and OPE instead of numbers.
                    Case 2000
                        MDBFunStr_GetValueDisplayWMB101 = "OOR"
                    Case 2100
                        MDBFunStr_GetValueDisplayWMB101 = "DIS"
                    Case 2200
                        MDBFunStr_GetValueDisplayWMB101 = "OPE"
                    Case Else

                        '------------------------------------------------------------------------------------------------------------------------
                        'Verifica qual a saída que esta na tela.
                        'Caso seja uma variável de PROCESSO não será trocado o index.
                        '----------------------------------------------------------
                        'NÃO APAGAR A VARIAVEL pintValorIndex para qualquer alteração.
                        '----------------------------------------------------------
                        '------------------------------------------------------------------------------------------------------------------------

                        If pintValorIndex <= 1000 Then
                            ' Values up to 1000 carry one implied decimal place. For example, 255
                            ' becomes 25.5, rendered with the culture's decimal separator, so
                            ' under pt-BR it shows as "25,5". Negative indexes also fall here and
                            ' are divided by 10.
                            MDBFunStr_GetValueDisplayWMB101 = pintValorIndex / 10.0
                        Else
                            ' Indexes from 1001 to 2999, other than the three status codes, are
                            ' shown unchanged; for example, 1500 shows as "1500".
                            MDBFunStr_GetValueDisplayWMB101 = pintValorIndex
                        End If

                End Select

                '------------------------------------------------------------------------------------------------------------------------
                'ATUALIZA CABEÇALHO DA CONFIGURAÇÃO 
                '------------------------------------------------------------------------------------------------------------------------
                frmWMB101_Config.Text = "OUT"

                '------------------------------------------------------------------------------------------------------------------------
                'TRATAMENTO DOS PARÂMETROS QUE NÃO ESTAO NA TABELA INDEX
                '------------------------------------------------------------------------------------------------------------------------
            ElseIf pintValorIndex = 16641 Then 'IDENTIFICADOR
                MDBFunStr_GetValueDisplayWMB101 = "ID"
                frmWMB101_Config.Text = "ID: Alterando"
            ElseIf pintValorIndex = 16898 Then 'BAUDRATE
                MDBFunStr_GetValueDisplayWMB101 = "BR"
                frmWMB101_Config.Text = "BR: Alterando"
            ElseIf pintValorIndex = 17409 Then ''Default Repost Time (Segundos)
                strSqlStatusErro = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'DR' ;"
                sngAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
                ' Only the -1 sentinel counts as failure; any other value, including 0, is shown
                ' as read.
                If sngAux <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = sngAux
                    frmWMB101_Config.Text = "DR"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If
            ElseIf pintValorIndex = 8961 Then
                strSqlStatusErro = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'SEG' ;"
                sngAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
                If sngAux <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = sngAux
                    frmWMB101_Config.Text = "SEG"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If
            ElseIf pintValorIndex = 9217 Then ''Repeat times Attempts (NOV2020)
                strSqlStatusErro = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'RAP' ;"
                sngAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
                If sngAux <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = sngAux
                    frmWMB101_Config.Text = "RAP"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If
            ElseIf pintValorIndex = 4865 Then 'Offset
                strSqlStatusErro = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'OFS' ;"
                sngAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
                If sngAux <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = sngAux
                    frmWMB101_Config.Text = "OFS"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If
            ElseIf pintValorIndex = 13825 Then 'SCALE MAX -  FUNCIONARÁ COMO O ESCALA
                strSqlStatusErro = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'SPA' ;"
                sngAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
                If sngAux <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = sngAux
                    frmWMB101_Config.Text = "SPA"

                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If
            ElseIf pintValorIndex = 13569 Then 'ENGINEERING UNITS
                strSqlStatusErro = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'TEA' ;"
                sngAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
                If sngAux <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = sngAux
                    frmWMB101_Config.Text = "TEA"
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If
            ElseIf pintValorIndex = 13057 Then 'MAX HISTORY
                strSqlStatusErro = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'HIS' ;"
                sngAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
                If sngAux <> -1 Then
                    MDBFunStr_GetValueDisplayWMB101 = sngAux
                    frmWMB101_Config.Text = "HIS"

                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If
            ElseIf pintValorIndex = 4609 Then 'Enable/Disable
                strSqlStatusErro = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'ENC' ;"
                sngAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlStatusErro, "Mnemonico")
                If sngAux <> -1 Then
                    ' For ENC, a value of 0 shows "Aut" and leaves the title unchanged. Any other
                    ' value is shown as a number with the title set to "ENC".
                    If sngAux = 0 Then
                        MDBFunStr_GetValueDisplayWMB101 = "Aut"
                    Else
                        MDBFunStr_GetValueDisplayWMB101 = sngAux
                        frmWMB101_Config.Text = "ENC"
                    End If
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If
            Else
                '------------------------------------------------------------------------------------------------------------------------
                'Pegar os demais Index
                '------------------------------------------------------------------------------------------------------------------------
                Using connect As New OleDb.OleDbConnection
                Using command As New OleDb.OleDbCommand
                ' Indexes not handled above are resolved against Constante.mdb, a separate
                ' database from the Trab.mdb used everywhere else in this module.
                connect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
                If connect.State = ConnectionState.Closed Then connect.Open()
                command.Connection = connect
                ' The index is an Integer, so it is concatenated as digits. The [Index] brackets
                ' are there because Index is a reserved word in Jet SQL.
                command.CommandText = "SELECT * FROM WMB101_IndexMenu WHERE [Index] = " & pintValorIndex & ";"

                Dim Data_Reader_SQL As OleDb.OleDbDataReader
                Data_Reader_SQL = command.ExecuteReader()
                ' If no menu row has this index, Read returns False and reading "Tela" throws. The
                ' Catch then turns that into "-1", and the title is left unchanged.
                Data_Reader_SQL.Read()
                If IsDBNull(Data_Reader_SQL("Tela")) = False Then
                    ' The Tela text is used both as the returned display value and as the
                    ' configuration form's title.
                    MDBFunStr_GetValueDisplayWMB101 = Data_Reader_SQL("Tela")
                    frmWMB101_Config.Text = Data_Reader_SQL("Tela")
                Else
                    MDBFunStr_GetValueDisplayWMB101 = -1
                End If
                Data_Reader_SQL.Close()
                command.Dispose()
                connect.Dispose()
                End Using
                End Using
            End If
        Catch ex As Exception
            ' Any exception, including one from setting the form title, makes the function return
            ' "-1".
            MDBFunStr_GetValueDisplayWMB101 = -1
        End Try

    End Function

    '==================================================================================================================================================================================================================================
    '==================================================================================================================================================================================================================================
    'INICIO ROTINAS REFERENTES AO TRATAMENTO DO PROCESSO DE DOWNLOAD/UPLOAD DE DADOS
    '==================================================================================================================================================================================================================================
    '==================================================================================================================================================================================================================================
    Public Function FunBln_DownConfigWMB101() As Boolean
        '--------------------------------------------------------------------------------------------------------------------------------------------
        'Descrição: Função responsável por disparar o processo de download das configuraçõs via modbus
        '---------------------------------------------------------------------------------------------------------------------------------------------
        Dim intI As Integer = 0
        Dim byteSize As Short = 0
        Dim strComando As String = CStr(0)
        Dim strResposta As String = CStr(0)
        Dim strSql As String = CStr(0)
        Dim strAux As String = CStr(0)
        Dim rsRegistro As DAO.Recordset
        Dim intIDEquipamento As Integer = 0
        Dim strNomeTabela As String = ""

        Try
            ' Returns True only at the end, after the save command is accepted. Every early exit
            ' leaves it False.
            FunBln_DownConfigWMB101 = False

            Application.UseWaitCursor = True

            'VERIFICA A VERSÃO DO FIRMWARE 
            Dim intVerMajor As Integer = 0
            Dim intVerMinor As Integer = 0
            Dim intVerRevisao As Integer = 0
            ' FunGetFirmwareVersion fills the three version numbers through ByRef arguments. The
            ' same variables are refreshed before each version check.
            Call FunGetFirmwareVersion(intVerMajor, intVerMinor, intVerRevisao)
            ' Both firmware checks run before any register is written, so an incompatible
            ' configuration is refused without a partial download. The minor number is compared
            ' only below major 2. Here the block applies when CAS has bit 16 set.
            If intVerMajor < 2 AndAlso intVerMinor < 3 Then
                strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'CAS' ;"
                Dim sngCAS As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                ' Example: CAS 18 gives 18 And 16 = 16, so the download is refused. CAS 15 gives
                ' 0, so it continues. A -1 lookup failure skips the check.
                If sngCAS <> -1 AndAlso (CLng(sngCAS) And 16) = 16 Then
                    MsgBox("Versão de firmware incompatível. Equipamento desatualizado. É necessário ter uma versão de WMB-101 mais atualizada, a versão Minor deve ser >=3.", MsgBoxStyle.Critical)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            Call FunGetFirmwareVersion(intVerMajor, intVerMinor, intVerRevisao)
            ' Firmware below major 2 and minor 4 is refused only when FRA is exactly 16.
            If intVerMajor < 2 AndAlso intVerMinor < 4 Then
                strSql = "SELECT * FROM [WMB101_Config] WHERE Mnemonico = 'FRA' ;"
                Dim sngFRA As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                If sngFRA <> -1 AndAlso sngFRA = 16 Then
                    MsgBox("Versão de firmware incompatível. Equipamento desatualizado. Esta versão não possui a função 'RELE DE SAÍDA --> Associar ao setpoint em modo manual'. É necessário ter uma versão Minor >=4.", MsgBoxStyle.Critical)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            Dim strNomeConfig As String = ""
            Dim strDataHora As String = ""
            Dim strConfigCompleta As String = ""
            ' The configuration name and date-time are joined into one string, which becomes the
            ' payload of the final save command.
            Call Sub_GetConfigurationNameAndDataTime(strNomeConfig, strDataHora)
            strConfigCompleta = strNomeConfig & strDataHora
            ' Sub_GetIDandNomeEqui supplies the table prefix, so the rows come from
            ' "<prefix>_Config" rather than a fixed table name.
            Call Sub_GetIDandNomeEqui(intIDEquipamento, strNomeTabela)

            'Consulta o registro com a situação ESCRITA PARA UNTRR
            strSql = "SELECT * FROM " & strNomeTabela & "_Config Where Escrita = -1 ;"
            ' Escrita = -1 selects rows whose Access Yes/No flag is True, meaning rows marked to
            ' be written. Rows are sent in the recordset's order, one register write per row.
            rsRegistro = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            '--------------------------------------------------------------------------------------------------------------------------------------
            '--------------------------------------------------------------------------------------------------------------------------------------
            'Identifica o total de configurações já deveriam ser gravadas nas UR da remota
            'DIFERENTE de 0 ELAS JÁ DERAM A QUANTIDADE DE PARÂMETROS A SEREM GRAVADOS
            'SE IGUAL A 0 INDICA QUE NÃO TEM ARQUIVO DE PARÂMETROS CONFIGURADOS
            '--------------------------------------------------------------------------------------------------------------------------------------
            '--------------------------------------------------------------------------------------------------------------------------------------
            Dim intTotalConfig As Integer = 0
            If rsRegistro.EOF = False Then
                ' A DAO dynaset reports an accurate RecordCount only after moving to the last
                ' record, so the code moves there, counts, and returns to the first record before
                ' sending.
                rsRegistro.MoveLast(0)
                intTotalConfig = rsRegistro.RecordCount
                rsRegistro.MoveFirst()
            End If
            '--------------------------------------------------------------------------------------------------------------------------------------

            Application.UseWaitCursor = True
            frmPrgBar.Show()
            Call sub_EnableImg(True)
            frmPrgBar.imgRXOff.BringToFront()
            ' The progress range is the row count plus one, because the final save command
            ' advances the bar one extra step.
            Call sub_SettingPartProg(1, intTotalConfig + 1)
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = CInt(intTotalConfig + 1)

            Dim sngCasRem As Single = 0 'Select case das remotas
            Dim sngCasDSelect As Single = 0 'Select case do default select
            ' PDCI holds the decimal selector used for most rows, and PDCO holds the selector used
            ' for the IHCO, ILCO and OUT rows. Either lookup can return -1, which no scaling case
            ' below matches.
            strSql = "SELECT * FROM [" & strNomeTabela & "_Config] WHERE Mnemonico = 'PDCI' ;"
            sngCasRem = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            strSql = "SELECT * FROM [" & strNomeTabela & "_Config] WHERE Mnemonico = 'PDCO' ;"
            sngCasDSelect = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

            frmMain.sbStatusBar_Panel3.Visible = True

            'INICIO VARIÁVEL AUXILIARES PARA ESTATÍSITICA DE TMR
            Dim intCtImg As Long = 0
            Dim intVlrWrite As Integer = 0
            Dim intOffset As Integer
            Dim intCas As Integer

            If rsRegistro.EOF = False Then
                Do While rsRegistro.EOF = False


                    ' Each row advances the progress bar and status panel by one step before it is
                    ' sent, including rows that are later skipped.
                    Call sub_RxTxImg(False)
                    intCtImg += 1
                    Call sub_UpdatePrgBar(intCtImg, False)
                    frmMain.sbStatusBar_Panel3.Value = CInt(intCtImg)

                    ' Offset is the register address the value is written to.
                    intOffset = rsRegistro.Fields("Offset").Value
                    ' A null Valor becomes 0. The scaling below reads the field again, so this 0
                    ' matters only for the AMR skip check and for rows where no scaling case
                    ' matches.
                    If IsDBNull(rsRegistro.Fields("Valor").Value) = False Then
                        intVlrWrite = rsRegistro.Fields("Valor").Value
                    Else
                        intVlrWrite = 0
                    End If


                    'Endereços e valores dos parâmetros que devem ser enviados 
                    If intOffset = MDBFunInt_GetOffsetWMB101("AMR") And intVlrWrite = 0 Then
                        ' An AMR row with value 0 is skipped without sending.
                        ' MDBFunInt_GetOffsetWMB101 opens a database connection for this
                        ' comparison on every row. If that lookup fails, it returns -1, and no
                        ' row's offset will match.
                        rsRegistro.MoveNext()
                        Continue Do
                    Else

                        'Se for setar parâmetros de processo coloca CAS 1
                        intCas = 0
                        ' Process-value rows (IHCO, ILCO, OUT) use the PDCO selector; every other
                        ' row uses PDCI. The comparison is case-insensitive because of Option
                        ' Compare Text.
                        If rsRegistro.Fields("Mnemonico").Value = "IHCO" Or _
                        rsRegistro.Fields("Mnemonico").Value = "ILCO" Or _
                         rsRegistro.Fields("Mnemonico").Value = "OUT" Then
                            ' The Single selector is converted to Integer. It picks a multiplier
                            ' of 1, 10, 100 or 1000 for values 0 to 3.
                            intCas = sngCasDSelect
                        Else
                            intCas = sngCasRem
                        End If

                        'Retira o ponto decimal, coloca o sinal, passa para hexa
                        If rsRegistro.Fields("Valor").Value < 32768 Then
                            'O PONTO DECIMAL DEVE SER TIRADO DO VALOR CONFIGURADO
                            If rsRegistro.Fields("TemPontoDecimal").Value Then
                                ' Rows with a decimal point are turned into integers by the
                                ' selected power of ten; for example, 12.5 with selector 1 is sent
                                ' as 125. If the selector is outside 0 to 3, no case matches and
                                ' the value read above is sent unscaled.
                                Select Case intCas
                                    Case 0
                                        intVlrWrite = rsRegistro.Fields("Valor").Value * 1
                                    Case 1
                                        intVlrWrite = rsRegistro.Fields("Valor").Value * 10
                                    Case 2
                                        intVlrWrite = rsRegistro.Fields("Valor").Value * 100
                                    Case 3
                                        intVlrWrite = rsRegistro.Fields("Valor").Value * 1000
                                End Select
                            Else
                                ' Without the decimal flag, SPA and HIS are still multiplied by
                                ' 10; for example, 50 is sent as 500. All other rows are sent as
                                ' stored.
                                If rsRegistro.Fields("Mnemonico").Value = "SPA" Or _
                                    rsRegistro.Fields("Mnemonico").Value = "HIS" Then
                                    '----------------------------------------------
                                    'Somente quando SCALE MAXIMO E CARACTERIZAÇÕES 
                                    '----------------------------------------------
                                    intVlrWrite = rsRegistro.Fields("Valor").Value * 10
                                Else
                                    intVlrWrite = rsRegistro.Fields("Valor").Value
                                End If
                            End If
                        Else
                            ' Values of 32768 and above are 16-bit two's-complement negatives.
                            ' This step maps them to a signed number; for example, 65526 becomes
                            ' -10.
                            Dim intCas2 As Decimal = 0
                            intCas2 = (65536 - rsRegistro.Fields("Valor").Value) * -1
                            If rsRegistro.Fields("TemPontoDecimal").Value Then
                                Select Case intCas
                                    Case 0
                                        intVlrWrite = intCas2 * 1
                                    Case 1
                                        intVlrWrite = intCas2 * 10
                                    Case 2
                                        intVlrWrite = intCas2 * 100
                                    Case 3
                                        intVlrWrite = intCas2 * 1000
                                End Select
                                ' The scaled negative is converted back to an unsigned 16-bit
                                ' value. Trace with 65526 and selector 1: -10 becomes -100, and
                                ' 65536 - 100 = 65436 is sent.
                                intVlrWrite = 65536 - (intVlrWrite * -1)
                            Else
                                ' Without the decimal flag, the two steps undo each other, so the
                                ' stored value is sent unchanged (65526 becomes -10, then 65526
                                ' again). The SPA and HIS multiplier is not applied on this path.
                                intVlrWrite = intCas2 * 1
                                intVlrWrite = 65536 - (intVlrWrite * -1)
                            End If
                        End If
                        strComando = Nothing

                        ' This is a Modbus write-single-register frame: ID, function 6, address
                        ' high then low, and value high then low. For example, offset 300 with
                        ' value 65436 gives bytes 1, 44, 255, 156. MCO_FunboolEnvRecDado receives
                        ' the frame without a CRC.
                        strComando = Chr(gbytID) & ChrW(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(intVlrWrite \ 256) & Chr(intVlrWrite Mod 256)

                        byteSize = 8
                        strResposta = ""
                        ' Up to gbytNumRetrans + 1 attempts are made; with gbytNumRetrans = 2, a
                        ' row gets three tries. A send failure reported by MCO_FunboolEnvRecDado
                        ' aborts the whole download at once, with no retry.
                        For intI = 1 To gbytNumRetrans + 1 Step 1
                            If MCO_FunboolEnvRecDado(intI, strComando, strResposta, byteSize, False, 50) = False Then
                                MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                                frmPrgBar.Close()
                                Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If

                            '------------------------------------------------------
                            'Verificar se a resposta é a esperada
                            '------------------------------------------------------
                            Call MCO_Sub_GeraCRC_TCP_Com(strResposta)
                            ' A reply of two characters or less gives no verdict, and the attempt
                            ' counts as a miss. MCO_Sub_GeraCRC_TCP_Com is applied to the reply
                            ' before its CRC is checked.
                            If Len(strResposta) > 2 Then
                                If MCO_funbool_ComparaCRC(strResposta) = True Then

                                    'TESTE ADICIONAL É UTILIZADO PARA TRATAR O BYTE DENTRO DA RESPOSTA PARA NÃO GRAVAR
                                    If Asc(Mid(strResposta, 2, 1)) <> 134 Then
                                        ' A CRC-valid reply whose second byte is not 134 accepts
                                        ' this row and ends its retries.
                                        Exit For

                                    ElseIf Asc(Mid(strResposta, 2, 1)) = 134 Then
                                        ' A 134 reply rejects the row and ends the download. Its
                                        ' third byte is shown as a code, and a code of 6 gets a
                                        ' dedicated message about the configuration being edited
                                        ' by another user.
                                        If Asc(Mid(strResposta, 3, 1)) = 6 Then
                                            MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", vbInformation)
                                        Else
                                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strResposta, 3, 1)) & "", vbInformation)
                                        End If
                                        Application.UseWaitCursor = False
                                        frmPrgBar.Close()
                                        frmMain.sbStatusBar_Panel3.Visible = False
                                        Exit Function
                                    End If
                                Else
                                    ' A reply that fails the CRC check aborts the download
                                    ' immediately instead of being retried.
                                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If
                            ' After the last attempt without an accepted reply, the download stops
                            ' with message 99. Rows already written stay written, and the save
                            ' command is not sent.
                            If intI > gbytNumRetrans Then
                                MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function

                            End If
                        Next intI
                    End If
                    rsRegistro.MoveNext()
                Loop
            End If


            'Envia o comando para grarvar os parâmetros nas POTs
            intCtImg = intCtImg + 1
            Call sub_UpdatePrgBar(intCtImg, False)
            frmMain.sbStatusBar_Panel3.Value = CInt(intCtImg)

            'VERIFICA A VERSÃO DO FIRMWARE 
            'TRATAMENTO PARA GRAVAR OS PARAMEROS
            Call FunGetFirmwareVersion(intVerMajor, intVerMinor, intVerRevisao)
            ' Firmware with major above 2, or major 1 with minor 1 or more, gets the multi-write
            ' save frame. Every other version, including major 2, gets the "A" frame.
            If intVerMajor > 2 Or (intVerMajor = 1 And intVerMinor >= 1) Then
                'Envia o comando para GRAVAR as configurações da remota (Multwrite)
                strComando = Chr(gbytID) & ChrW(16) & Chr(170) & Chr(170) & _
                       Chr(Len(strConfigCompleta) / 2 / 256) & Chr(Len(strConfigCompleta) / 2 Mod 256) & Chr(Len(strConfigCompleta)) & strConfigCompleta
                ' The multi-write frame is ID, function 16, a fixed two-byte field, a two-byte
                ' count of Len/2 (high then low), a one-byte length, then the name and timestamp
                ' text. A 20-character payload gives count bytes 0 and 10 and length 20; the "/"
                ' results are rounded by Chr.
                byteSize = 6
            Else
                'Envia o comando para GRAVAR as configurações da remota (PDC->Remota)
                strComando = Chr(gbytID) & "A" & strConfigCompleta
                ' The older frame is just the ID, the letter "A", and the name and timestamp text,
                ' with no length field.
                byteSize = 4

            End If
            strResposta = ""
            ' The save command uses the same retry rules as the row writes, with 0 instead of 50
            ' as the last argument to MCO_FunboolEnvRecDado.
            For intI = 1 To gbytNumRetrans + 1 Step 1
                If MCO_FunboolEnvRecDado(intI, strComando, strResposta, byteSize, False, 0) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                ' For gbytTipoConexao values below 2, Application.DoEvents lets the UI process
                ' messages between attempts.
                If gbytTipoConexao < 2 Then Application.DoEvents()
                '------------------------------------------------------
                'Verificar se a resposta é a esperada
                '------------------------------------------------------
                Call MCO_Sub_GeraCRC_TCP_Com(strResposta)
                If Len(strResposta) > 2 Then
                    ' A reply with a valid CRC and a second byte other than 193 or 144 counts as
                    ' accepted and ends the retries.
                    If MCO_funbool_ComparaCRC(strResposta) = True Then

                        'TESTE ADICIONAL É UTILIZADO PARA TRATAR O BYTE DENTRO DA RESPOSTA PARA NÃO GRAVAR
                        If Asc(Mid(strResposta, 2, 1)) <> 193 AndAlso Asc(Mid(strResposta, 2, 1)) <> 144 Then
                            Exit For
                        Else
                            'caso seja 193 ou 144 -ERRO
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strResposta, 3, 1)) & "", vbInformation)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        ' A reply with a bad CRC aborts the save without retrying, and the
                        ' function returns False.
                        MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' If the retries run out, the rows have been written but the save was not
                ' confirmed, and the function returns False.
                If intI > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If
            Next intI
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            ' This is the only point where True is set, reached only after the save reply is
            ' accepted.
            FunBln_DownConfigWMB101 = True
            Application.UseWaitCursor = False

        Catch ex As Exception
            ' Any exception shows message 99, cleans up the progress UI, and leaves the result
            ' False.
            MsgBox(GetStrings(99 + gintLanguage))
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Application.UseWaitCursor = False
        Finally
            ' The recordset is closed on every path once it has been opened, including after the
            ' early Exit Function returns.
            If rsRegistro IsNot Nothing Then rsRegistro.Close()
        End Try

    End Function
    '======================================================================================================================================================================================================
    '======================================================================================================================================================================================================
    '======================================================================================================================================================================================================
    '======================================================================================================================================================================================================
    '======================================================================================================================================================================================================
    Public Function MDBFunInt_UpdateConfigWMB101(pstrMnemonico As String, psngValue As Single) As Integer
        '---------------------------------------------------------------------------------------------
        'psngValor = VALOR MULTIPLICADO POR 10 PARA NÃO TER VARIÁVEL COM PONTO SE VOLTAR PARA HMI
        '            BASTA SETAR VALOR
        '---------------------------------------------------------------------------------------------
        'Função da funcao: Atualiza a variável do mnemomonico na tabela [WMB101_Config]
        '[desc_retorno] = [funName]([Values])
        '---------------------------------------------------------------------------------------------
        Try

            ' The result is set to 1 before the update runs, so only an exception changes it, to
            ' 0. The result does not show whether any row matched the mnemonic.
            MDBFunInt_UpdateConfigWMB101 = 1 ''Atribuido 1, porque havia problemas no BD
            ' Valor is written as a quoted string built from the Single, so its text depends on
            ' the current culture. Single quotes in the mnemonic are doubled so they stay inside
            ' the string literal.
            gdbTrab.Execute("UPDATE WMB101_Config SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception
            ' Any error from Execute is reported as 0. The caller gets no error detail.
            MDBFunInt_UpdateConfigWMB101 = 0
        End Try
    End Function
    '=======================================================================================================
    '=======================================================================================================
    '=======================================================================================================
    '=======================================================================================================
    '=======================================================================================================
    Public Function MDBFunInt_UpdateHistoricoWMB101() As Integer
        Dim connect As New OleDb.OleDbConnection
        Dim command As New OleDb.OleDbCommand
        Try
            ' This Static counter keeps its value between calls for the life of the process and
            ' restarts at 0 when the program starts again.
            Static lngIndexHistorico As Integer = 0
            ' The counter is incremented before the insert, so the first row gets 1, and a failed
            ' insert still uses up a number.
            lngIndexHistorico += 1
            connect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            If connect.State = ConnectionState.Closed Then connect.Open()
            command.Connection = connect
            ' Sequencia and Index are always written as 1. IndexTotal gets the running counter,
            ' and Date_Time gets Date.Now formatted as text in the current culture.
            command.CommandText = "INSERT INTO WMB101_Grafico (Sequencia, [Index], IndexTotal, Date_Time) VALUES (1,1, '" & lngIndexHistorico & "', '" & Date.Now & "'); "
            ' Returns the number of inserted rows, which is 1 on success.
            MDBFunInt_UpdateHistoricoWMB101 = command.ExecuteNonQuery()

            command.Dispose()
            connect.Dispose()
        Catch ex As Exception
            ' Any connection or insert failure returns 0. The Finally disposes the command and
            ' connection on every path.
            MDBFunInt_UpdateHistoricoWMB101 = 0
        Finally
            command.Dispose()
            connect.Dispose()
        End Try

    End Function

End Module
