' Moves the configuration of a WBT306 device between the working Jet database (gdbTrab, whose
' tables are named after the current equipment plus _Config or _Modbus) and the device over
' Modbus. A download packs _Config rows flagged in both Escrita and Pertence into function 16
' register writes, writes the application name and date, then refreshes _Modbus and rescales
' _Config. An upload reads registers with function 3 into _Modbus, then copies and rescales them
' into _Config by the PDMA decimal setting. The rescale routines store a negative as 65536 minus
' its scaled magnitude, and the download encoder reverses exactly that form, so both must change
' together. Other routines flip the Pertence or Escrita flags of the calibration rows and show or
' hide the calibration controls from bit &H200 of STS.
Option Compare Text
Imports System.Data.OleDb
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Under Option Compare Text, string equality, StrComp without a compare argument and Select Case
''' on strings in this module ignore case, so "frmwbt306_config" would match the form name test
''' below.
''' </summary>
Module Mod_WBT306
    ''' <summary>
    ''' Copies each value just read into &lt;pstrNome&gt;_Modbus (rows with Pertence = -1, in Offset
    ''' order) into the first &lt;pstrNome&gt;_Config row with the same Modbus_End, then rescales it
    ''' there. pintPontoDecimal is the raw PDMA register value that FunBlnUploadConfigWBT306 read in
    ''' the same upload. Returns True unless a DAO call throws. Rows updated before an exception
    ''' keep their new values, because each row is committed separately. It must run after _Modbus
    ''' has been refreshed, which is why the upload calls it only after its last block.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWBT306(ByVal pintPontoDecimal As Integer, ByVal pstrNome As String) As Boolean
        '------------------------------------------------------------------------------------------------------
        'Função..........: Mod_Funbool_UpdateUploadWBT306
        'Parâmetros Entrada: Recebe o tipo de ponto decimal
        'Descrição.......: Atualiza os dados após upload para config (arredondamentos)
        'Data de Criação.: 17/04/2007
        '------------------------------------------------------------------------------------------------------
        Try
            ' Set before any work, so the normal path returns True and only the Catch turns the
            ' result to False.
            Mod_Funbool_UpdateUploadWBT306 = True
            Dim strModbusEndereco As String = ""
            Dim gstrSQL1 As DAO.Recordset
            Dim gstrSQL2 As DAO.Recordset
            Dim gintIdEqui As Integer = 0
            Dim gstrNomeEqui As String = ""
            ' Pertence = -1 is how Jet stores True, so only rows taking part in the transfer are
            ' copied. The Offset order fixes only the order of the edits.
            gstrSQL1 = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Modbus]" & _
                                                " WHERE Pertence = -1" & _
                                                " ORDER BY Offset ASC", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' With no flagged rows, nothing is edited and the function still returns True.
            If Not gstrSQL1.EOF = True Then
                While Not gstrSQL1.EOF = True
                    ' Modbus_End is concatenated without quotes, so it is matched as a number.
                    ' When several _Config rows share an address, only the first one in Offset
                    ' order is edited, because the code never moves past it.
                    gstrSQL2 = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Config]" & _
                            " WHERE Modbus_End = " & gstrSQL1.Fields("Modbus_End").Value & " ORDER BY Offset ASC ;", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If Not gstrSQL2.EOF = True Then
                        gstrSQL2.Edit()
                        ' The raw 16-bit register value is copied first, and every branch below
                        ' rewrites Valor in place from this copy.
                        gstrSQL2.Fields("Valor").Value = gstrSQL1.Fields("Valor").Value
                        ' Tempontodecimal decides whether the decimal-places setting applies. Rows
                        ' without it keep integer scaling and get only the sign handling in the
                        ' Else part.
                        If gstrSQL2.Fields("Tempontodecimal").Value Then
                            ' A pintPontoDecimal outside 0 to 3 matches no Case, so Valor keeps
                            ' the raw register value copied above.
                            Select Case pintPontoDecimal
                                Case 0 ' "Valor Sem ponto decimal"
                                    ' Values below &H7FFF (32767) are taken as positive and
                                    ' divided by 10 to the number of decimal places. 32767 and
                                    ' above take the Else branch, which treats the register as a
                                    ' negative 16-bit number.
                                    If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                        gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 1
                                    Else
                                        ' The first step gives minus the scaled magnitude, and the
                                        ' second turns that into 65536 minus the magnitude. With
                                        ' no decimals, 65526 (−10) becomes −10 and then 65536 − 10
                                        ' = 65526, so the stored value is unchanged.
                                        gstrSQL2.Fields("Valor").Value = (-1 * ((&H10000 - gstrSQL2.Fields("Valor").Value) / 1))
                                        gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                                    End If
                                Case 1 ' 1 casa decimal"
                                    If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                        ' Example with one decimal: the register value 1234
                                        ' becomes 123.4.
                                        gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 10
                                    Else
                                        ' Example: 65526 (−10 in two's complement) with one
                                        ' decimal gives −1, then 65536 − 1 = 65535. The download
                                        ' reverses this: (65536 − 65535) × −1 = −1, times 10 is
                                        ' −10, and 65536 − 10 = 65526 is sent.
                                        gstrSQL2.Fields("Valor").Value = (-1 * ((&H10000 - gstrSQL2.Fields("Valor").Value) / 10))
                                        gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                                    End If
                                Case 2 ' "2 casas decimais"
                                    If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                        gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 100
                                    Else
                                        ' With two decimals, 65526 gives −0.1, stored as 65535.9.
                                        ' A download at the same setting turns 65535.9 back into
                                        ' −0.1 × 100 = −10, which is 65526 again.
                                        gstrSQL2.Fields("Valor").Value = (-1 * ((&H10000 - gstrSQL2.Fields("Valor").Value) / 100))
                                        gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                                    End If
                                Case 3 'pontodecimal3 = "3 casas decimais"
                                    If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                        gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 1000
                                    Else
                                        ' With three decimals, 65526 gives −0.01, stored as
                                        ' 65535.99. The download's × 1000 restores −10.
                                        gstrSQL2.Fields("Valor").Value = (-1 * ((&H10000 - gstrSQL2.Fields("Valor").Value) / 1000))
                                        gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                                    End If
                            End Select
                        Else
                            ' Rows without the decimal flag: below 32767 they are kept as read.
                            ' Otherwise the same two steps run with no divisor, which gives back
                            ' the raw register (65526 → −10 → 65526).
                            If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 1
                            Else
                                gstrSQL2.Fields("Valor").Value = (-1 * (&H10000 - gstrSQL2.Fields("Valor").Value))
                                gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                            End If
                        End If
                        ' Update commits this row before the next address is processed. A pending
                        ' DAO Edit is discarded when the recordset is closed without Update.
                        gstrSQL2.Update()
                    End If
                    ' A separate _Config recordset is opened for each address and closed here,
                    ' including when it matched no row.
                    gstrSQL2.Close()
                    gstrSQL1.MoveNext()
                End While
            End If
            gstrSQL1.Close()
        Catch Exp As Exception
            ' Only the exception path sets False. Recordsets opened before the failure are not
            ' closed on this path.
            Mod_Funbool_UpdateUploadWBT306 = False
        End Try

    End Function

    '---------------------------------------------------------------------------------------------------------------------
    'Função..........: Mod_Funbool_UpdateConfigAposDownloadWBT306
    'Descrição.......: Atualiza os dados no config conforme o ponto decimal do WBT
    'Data de Criação.: 5/11/2008
    '---------------------------------------------------------------------------------------------------------------------
    Public Function Mod_Funbool_UpdateConfigAposDownloadWBT306(ByVal pintPontoDecimal As Integer) As Boolean
        ' Applies the same copy-and-rescale as Mod_Funbool_UpdateUploadWBT306, but takes the table
        ' prefix from Sub_GetIDandNomeEqui instead of a parameter. MCM_FunBool_Download_WBT306
        ' calls it after Funbln_UpdateTabelaModbusCmd03 succeeds, passing the PDMA value from
        ' _Config rounded by CInt. Its scaling rules must stay identical to the upload version,
        ' because the download encoder reads back the forms stored here.
        Try
            Mod_Funbool_UpdateConfigAposDownloadWBT306 = True
            Dim strModbusEndereco As String = ""
            Dim gstrSQL1 As DAO.Recordset
            Dim gstrSQL2 As DAO.Recordset
            Dim gintIdEqui As Integer = 0
            Dim gstrNomeEqui As String = ""
            ' The equipment name fetched here is the prefix of both table names used below.
            Call Sub_GetIDandNomeEqui(gintIdEqui, gstrNomeEqui)
            gstrSQL1 = gdbTrab.OpenRecordset("SELECT * FROM [" & gstrNomeEqui & "_Modbus]" & _
                                                " WHERE Pertence = -1" & _
                                                " ORDER BY Offset ASC", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not gstrSQL1.EOF = True Then
                While Not gstrSQL1.EOF = True
                    gstrSQL2 = gdbTrab.OpenRecordset("SELECT * FROM [" & gstrNomeEqui & "_Config]" & _
                            " WHERE Modbus_End = " & gstrSQL1.Fields("Modbus_End").Value & " ORDER BY Offset ASC ;", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If Not gstrSQL2.EOF = True Then
                        gstrSQL2.Edit()
                        ' Overwrites the edited value in _Config with the register value now held
                        ' in _Modbus, before rescaling.
                        gstrSQL2.Fields("Valor").Value = gstrSQL1.Fields("Valor").Value
                        If gstrSQL2.Fields("Tempontodecimal").Value Then
                            ' Same cases as in the upload copy: 0 to 3 decimal places, and any
                            ' other value leaves the raw copy in Valor.
                            Select Case pintPontoDecimal
                                Case 0 ' "Valor Sem ponto decimal"
                                    If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                        gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 1
                                    Else
                                        gstrSQL2.Fields("Valor").Value = (-1 * ((&H10000 - gstrSQL2.Fields("Valor").Value) / 1))
                                        gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                                    End If
                                Case 1 ' 1 casa decimal"
                                    If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                        gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 10
                                    Else
                                        ' Example with one decimal: 65526 gives −1, stored as
                                        ' 65536 − 1 = 65535.
                                        gstrSQL2.Fields("Valor").Value = (-1 * ((&H10000 - gstrSQL2.Fields("Valor").Value) / 10))
                                        gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                                    End If
                                Case 2 ' "2 casas decimais"
                                    If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                        gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 100
                                    Else
                                        gstrSQL2.Fields("Valor").Value = (-1 * ((&H10000 - gstrSQL2.Fields("Valor").Value) / 100))
                                        gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                                    End If
                                Case 3 'pontodecimal3 = "3 casas decimais"
                                    If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                        gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 1000
                                    Else
                                        gstrSQL2.Fields("Valor").Value = (-1 * ((&H10000 - gstrSQL2.Fields("Valor").Value) / 1000))
                                        gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                                    End If
                            End Select
                        Else
                            If gstrSQL2.Fields("Valor").Value < &H7FFF Then
                                gstrSQL2.Fields("Valor").Value = gstrSQL2.Fields("Valor").Value / 1
                            Else
                                ' Unflagged negatives go through the same two steps with no
                                ' divisor and come back as the raw register value.
                                gstrSQL2.Fields("Valor").Value = (-1 * (&H10000 - gstrSQL2.Fields("Valor").Value))
                                gstrSQL2.Fields("Valor").Value = (&H10000 - (gstrSQL2.Fields("Valor").Value * -1))
                            End If
                        End If
                        ' Each edited row is committed here, so a later exception leaves earlier
                        ' rows updated.
                        gstrSQL2.Update()
                    End If
                    gstrSQL2.Close()
                    gstrSQL1.MoveNext()
                End While
            End If
            gstrSQL1.Close()
        Catch Exp As Exception
            ' Any DAO error, including a missing table for the fetched equipment name, ends here
            ' with False.
            Mod_Funbool_UpdateConfigAposDownloadWBT306 = False
        End Try
    End Function
    '----------------------------------------------------------------------------------------------------------------------------------
    'Função..........: MDB_Sub_AtualizaValorDA
    'Descrição.......: Atualiza os valores como possíveis de serem alterados
    'Data de Criação.: 04/06/2009

    Public Sub MDB_Sub_AtualizaValorDA(ByVal pdbDatabase As DAO.Database, _
                                       ByVal pstrTable As String, _
                                       ByVal pblnStatus As Boolean)

        ' Sets Escrita to pblnStatus on the rows MXS, DA1, DA2, DA4, FILD and ERRD of the table
        ' the caller names, in the database the caller passes. Each call runs whatever the
        ' previous ones returned, and each 1/0 result overwrites the last without being checked.
        ' Unlike fun_blnCtrlShowRegCalibWBT306, this changes Escrita rather than Pertence, and it
        ' leaves TMASS and DA3 as they are.
        Dim blnAux As Boolean = False    ' variável auxiliar

        blnAux = (0 <> MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "MXS", pblnStatus))
        blnAux = (0 <> MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "DA1", pblnStatus))
        blnAux = (0 <> MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "DA2", pblnStatus))
        blnAux = (0 <> MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "DA4", pblnStatus))
        blnAux = (0 <> MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "FILD", pblnStatus))
        blnAux = (0 <> MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "ERRD", pblnStatus))
    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    'Função..........: MDBFunInt_UpdateConfigWBT306
    'Parâmetros Entrada: Mnemônico e valor a atribuir
    'Parâmetros Saída.: Nenhum
    'Retorno.........: No caso de erro, retorna 0. Sucesso, Retorna 1.
    'Descrição.......: Atualiza a variável na tabela de configuração conforme o respectivo cabeçalho e 
    'Data de Criação.: 02/03/2009
    '----------------------------------------------------------------------------------------------------------------------
    Public Function MDBFunInt_UpdateConfigWBT306(ByVal pstrMnemonico As String, _
                                                 ByVal psngValue As Single) As Integer

        ' Writes psngValue as quoted text into Valor on every <equipment>_Config row whose
        ' Mnemonico matches. CStr formats the Single with the current culture's decimal separator.
        ' Single quotes in the mnemonic are doubled so the SQL literal stays closed. The result is
        ' 1 whenever Execute does not throw, including when no row matches.
        Dim gintIdEqui As Integer = 0
        Dim gstrNomeEqui As String = ""

        ' The return value is set to 1 only after Sub_GetIDandNomeEqui returns, so a failure there
        ' still reaches the Catch with the default result.
        Try
            ' Recupera a configuração do equipamento
            Call Sub_GetIDandNomeEqui(gintIdEqui, gstrNomeEqui)
            ' Inicializa valor de retorno
            MDBFunInt_UpdateConfigWBT306 = 1
            ' Atualiza configuração de comunicação
            gdbTrab.Execute("UPDATE [" & gstrNomeEqui & "_Config]" & _
                                    " SET Valor = '" & CStr(psngValue) & _
                                    "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch Exp As Exception
            ' Any exception from fetching the equipment name or from Execute gives 0.
            MDBFunInt_UpdateConfigWBT306 = 0
        End Try
    End Function
    '*******************************************************************************************************
    '* Função: MDBFunInt_UpdatePrmTabelaWBT306                                                              *
    '*                                                                                                     *
    '* Parâmetros Entrada :  Tabela,pstrMnemonico e boolean pblnStatus                                     *
    '* Parâmetros Saída: Nenhum.                                                                           *
    '* Retorno:  0 se falhou, 1 caso base de dados seja atualizada com sucesso.                            *
    '* Descrição: Atualiza tabela                                                                          *
    '* Data da Criação: 02/03/2009                                                                         *
    '*******************************************************************************************************
    Public Function MDBFunInt_UpdatePrmTabelaWBT306(ByVal pstrTabela As String, _
                                                    ByVal pstrMnemonico As String, _
                                                    ByVal pblnStatus As Boolean) As Integer

        ' pstrTabela is a suffix added to the equipment name, so "_Config" targets
        ' [<equipment>_Config]. pblnStatus is concatenated as the text True or False, which Jet
        ' reads as its Boolean literals (stored as -1 and 0). The result is 1 unless an exception
        ' occurs, even when no row has that Mnemonico.
        Dim gintIdEqui As Integer = 0
        Dim gstrNomeEqui As String = ""
        Try
            ' recupera a configuração do equipamento
            Call Sub_GetIDandNomeEqui(gintIdEqui, gstrNomeEqui)
            ' Inicializa valor de retorno
            MDBFunInt_UpdatePrmTabelaWBT306 = 1
            ' Atualiza configuração de comunicação
            gdbTrab.Execute("UPDATE [" & gstrNomeEqui & pstrTabela & "]" & _
                                   " SET Pertence = " & pblnStatus & _
                                   " WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & _
                                   "'; ")
        Catch Exp As Exception
            ' Reached only through an exception, for example a missing table. Zero rows matched is
            ' not an error here.
            MDBFunInt_UpdatePrmTabelaWBT306 = 0
        End Try
    End Function
    '*******************************************************************************************************
    '* Função: MDBFunInt_AtualizaPrmTabelaWBT306                                                                     *
    '*                                                                                                     *
    '* Parâmetros Entrada :  Tabela,pstrMnemonico e boolean pblnStatus
    '* Parâmetros Saída: Nenhum.                                                                           *
    '* Retorno:  0 se falhou, 1 caso base de dados seja atualizada com sucesso.                            *
    '* Descrição: Atualiza tabela                                                                          *
    '* Data da Criação: 04/06/2009                                
    '******************************************************************************************************* 
    Public Function MDBFunInt_AtualizaPrmTabelaWBT306(ByVal pdbDatabase As DAO.Database, _
                                                      ByVal pstrTabela As String, _
                                                      ByVal pstrMnemonico As String, _
                                                      ByVal pblnStatus As Boolean) As Integer
        ' Unlike MDBFunInt_UpdatePrmTabelaWBT306, the caller supplies both the database and the
        ' full table name, and the column written is Escrita. The result is 1 unless Execute
        ' throws.
        Try
            MDBFunInt_AtualizaPrmTabelaWBT306 = 1
            pdbDatabase.Execute("UPDATE [" & pstrTabela & "] SET Escrita = " & pblnStatus & _
                                " WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch Exp As Exception
            ' Exceptions give 0, while an UPDATE that matched no row still returns 1.
            MDBFunInt_AtualizaPrmTabelaWBT306 = 0
        End Try
    End Function
    '**********************************************************************************************
    '
    ' Projeto: Windrop
    '
    '################################################################################
    '
    ' Nome: "MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12"
    '
    '################################################################################
    '
    ' Descrição: Atualiza a tabela de configuração da WMT305
    '
    '--------------------------------------------------------------------------------
    ' Paramêtro de Entrada:
    ' - "pdbDatabase" : variável tipo database utilizada para a manipulação da 
    '                   base de dados
    ' - "pstrTabela"  : string contendo o nome da tabelamodificar
    '
    '--------------------------------------------------------------------------------
    ' Paramêtro de Saída: Nenhum
    '
    '--------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------
    ' Retorno : 0 se falhou, -1 caso tiver sucesso.
    '
    '--------------------------------------------------------------------------------
    ' Data de Criação : 12/05/2011
    '
    '--------------------------------------------------------------------------------
    Public Function MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12(ByVal pdbDatabase As DAO.Database, _
                                                                   ByVal pstrTabela As String) As Integer
        ' Scans the whole table for the first row with Modbus_End 40033 and renames it IOFR,
        ' setting both description columns. Returns -1 when that row is found and updated, and 0
        ' when none is found or any DAO call throws.
        Dim gstrSQL As DAO.Recordset
        Try
            ' Opening by table name gives a dynaset over every row, so the address test is done
            ' row by row in the loop instead of in SQL.
            gstrSQL = pdbDatabase.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' 0 stays the result unless the matching row below sets -1.
            MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12 = 0
            ' MoveFirst on an empty recordset raises a DAO error, so an empty table ends in the
            ' Catch with 0 before the EOF test runs.
            gstrSQL.MoveFirst()
            If Not gstrSQL.EOF = True Then
                While Not gstrSQL.EOF = True
                    If gstrSQL.Fields("Modbus_End").Value = 40033 Then
                        gstrSQL.Edit()
                        gstrSQL.Fields("Mnemonico").Value = "IOFR"
                        gstrSQL.Fields("Descricao").Value = "Indicação Fora do Range"
                        gstrSQL.Fields("Descricao_POR").Value = "Indicação Fora do Range"
                        gstrSQL.Update()
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12 = -1
                        ' Only the first row with that address is changed. Later rows with the
                        ' same address are not reached.
                        Exit While
                    End If
                    gstrSQL.MoveNext()
                End While
            End If
            ' On the exception path this Close is skipped.
            gstrSQL.Close()
        Catch Exp As Exception
            MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12 = 0
        End Try
    End Function
    '**********************************************************************************************
    '
    ' Projeto: Windrop
    '
    '################################################################################
    '
    ' Nome: "MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP"
    '
    '################################################################################
    '
    ' Descrição: Atualiza a tabela de configuração da WMT305
    '
    '--------------------------------------------------------------------------------
    ' Paramêtro de Entrada:
    ' - "pdbDatabase" : variável tipo database utilizada para a manipulação da 
    '                   base de dados
    ' - "pstrTabela"  : string contendo o nome da tabelamodificar
    '
    '--------------------------------------------------------------------------------
    ' Paramêtro de Saída: Nenhum
    '
    '--------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------
    ' Retorno : 0 se falhou, -1 caso tiver sucesso.
    '
    '--------------------------------------------------------------------------------
    ' Data de Criação : 04/06/2009
    '
    '--------------------------------------------------------------------------------
    Public Function MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP(ByVal pdbDatabase As DAO.Database, _
                                                                       ByVal pstrTabela As String) As Integer
        ' Same scan as MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12, for address 40088, which is
        ' renamed CTRL_COMP with both descriptions set. It returns -1 on a match and 0 otherwise,
        ' including an empty table, where MoveFirst raises.
        Dim gstrSQL As DAO.Recordset
        Try
            gstrSQL = pdbDatabase.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
            MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP = 0
            gstrSQL.MoveFirst()
            If Not gstrSQL.EOF = True Then
                While Not gstrSQL.EOF = True
                    If gstrSQL.Fields("Modbus_End").Value = 40088 Then
                        gstrSQL.Edit()
                        gstrSQL.Fields("Mnemonico").Value = "CTRL_COMP"
                        gstrSQL.Fields("Descricao").Value = "Controle Habilita ou Desabilita de Compensação de temperatura"
                        gstrSQL.Fields("Descricao_POR").Value = "Controle Habilita ou Desabilita de Compensação de temperatura"
                        gstrSQL.Update()
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP = -1
                        ' Stops at the first match, so duplicates of 40088 keep their old
                        ' mnemonic.
                        Exit While
                    End If
                    gstrSQL.MoveNext()
                End While
            End If
            gstrSQL.Close()
        Catch Exp As Exception
            MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP = 0
        End Try
    End Function

    '**********************************************************************************************
    '
    ' Projeto: Windrop
    '
    '################################################################################
    '
    ' Nome: "MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp"
    '
    '################################################################################
    '
    ' Descrição: Atualiza a tabela de configuração da WMT305
    '
    '--------------------------------------------------------------------------------
    ' Paramêtro de Entrada:
    ' - "pdbDatabase" : variável tipo database utilizada para a manipulação da 
    '                   base de dados
    ' - "pstrTabela"  : string contendo o nome da tabelamodificar
    '
    '--------------------------------------------------------------------------------
    ' Paramêtro de Saída: Nenhum
    '
    '--------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------
    ' Retorno : 0 se falhou, -1 caso tiver sucesso.
    '
    '--------------------------------------------------------------------------------
    ' Data de Criação : 04/06/2009
    '
    '--------------------------------------------------------------------------------
    Public Function MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp(ByVal pdbDatabase As DAO.Database, _
                                                                       ByVal pstrTabela As String) As Integer
        ' Renames the rows at addresses 40089, 40090 and 40091 and zeroes their Valor. The result
        ' is -1 if at least one of them was updated, and 0 if none was found or a DAO call threw.
        Dim gstrSQL As DAO.Recordset
        Try
            gstrSQL = pdbDatabase.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
            MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = 0
            gstrSQL.MoveFirst()
            If Not gstrSQL.EOF = True Then
                While Not gstrSQL.EOF = True
                    ' Each address has its own If on the current row. A row updated here keeps its
                    ' Modbus_End, so it fails the next two tests and the loop moves on.
                    If gstrSQL.Fields("Modbus_End").Value = 40089 Then
                        gstrSQL.Edit()
                        gstrSQL.Fields("Mnemonico").Value = "INT_LIMP"
                        ' Valor is reset to 0 along with the rename, so the renamed parameters
                        ' start from zero.
                        gstrSQL.Fields("Valor").Value = 0
                        gstrSQL.Fields("Descricao").Value = "Intervalo entre Limpezas em minutos - Auto Limpante"
                        gstrSQL.Fields("Descricao_POR").Value = "Intervalo entre Limpezas em minutos - Auto Limpante"
                        gstrSQL.Update()
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = -1
                    End If

                    If gstrSQL.Fields("Modbus_End").Value = 40090 Then
                        gstrSQL.Edit()
                        gstrSQL.Fields("Mnemonico").Value = "INJE_TEMP"
                        gstrSQL.Fields("Valor").Value = 0
                        gstrSQL.Fields("Descricao").Value = "Tempo de Limpeza em segundos"
                        gstrSQL.Fields("Descricao_POR").Value = "Tempo de Limpeza em segundos"
                        gstrSQL.Update()
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = -1
                    End If

                    If gstrSQL.Fields("Modbus_End").Value = 40091 Then
                        gstrSQL.Edit()
                        gstrSQL.Fields("Mnemonico").Value = "CONGEL_TEMP"
                        gstrSQL.Fields("Valor").Value = 0
                        gstrSQL.Fields("Descricao").Value = "Tempo de Congelamento do Brix após Limpeza "
                        gstrSQL.Fields("Descricao_POR").Value = "Tempo de Congelamento do Brix após Limpeza "
                        gstrSQL.Update()
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = -1
                        ' The scan ends at the 40091 row. Rows at 40089 or 40090 placed after it
                        ' in the table's order are not reached, and the -1 result then reflects
                        ' only the rows already updated.
                        Exit While
                    End If
                    ' Reached only by rows that did not end the loop at 40091.
                    gstrSQL.MoveNext()
                End While
            End If
            gstrSQL.Close()
        Catch Exp As Exception
            MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = 0
        End Try
    End Function

    Public Function fun_blnCtrlShowRegCalibWBT306(ByVal pblnStatus As Boolean)
        ' Sets Pertence to pblnStatus for the eight calibration mnemonics, first in
        ' <equipment>_Config and then in <equipment>_Modbus. The download selects Pertence = -1
        ' from _Config, and the upload copy selects it from _Modbus, so this decides whether these
        ' rows are transferred. Every call runs regardless of earlier results, and bln holds only
        ' the last one. No return value is assigned, and callers use Call.
        Dim pstrTabela As String = ""
        Dim bln As Boolean = False
        ' Pass 0 uses the _Config suffix and pass 1 the _Modbus suffix, so both tables end with
        ' the same flags.
        For i As Int16 = 0 To 1
            If i = 0 Then
                pstrTabela = "_Config"
            ElseIf i = 1 Then
                pstrTabela = "_Modbus"
            End If
            ' TMASS and DA3 are included here but not in MDB_Sub_AtualizaValorDA, which changes
            ' Escrita instead.
            bln = (0 <> MDBFunInt_UpdatePrmTabelaWBT306(pstrTabela, "TMASS", pblnStatus))
            bln = (0 <> MDBFunInt_UpdatePrmTabelaWBT306(pstrTabela, "MXS", pblnStatus))
            bln = (0 <> MDBFunInt_UpdatePrmTabelaWBT306(pstrTabela, "DA1", pblnStatus))
            bln = (0 <> MDBFunInt_UpdatePrmTabelaWBT306(pstrTabela, "DA2", pblnStatus))
            bln = (0 <> MDBFunInt_UpdatePrmTabelaWBT306(pstrTabela, "DA3", pblnStatus))
            bln = (0 <> MDBFunInt_UpdatePrmTabelaWBT306(pstrTabela, "DA4", pblnStatus))
            bln = (0 <> MDBFunInt_UpdatePrmTabelaWBT306(pstrTabela, "FILD", pblnStatus))
            bln = (0 <> MDBFunInt_UpdatePrmTabelaWBT306(pstrTabela, "ERRD", pblnStatus))
        Next
    End Function
    '**********************************************************************************************
    '
    ' Projeto: Novo
    '
    '################################################################################
    '
    ' Nome: "MCM_FunBool_Download_WBT306"
    '
    '################################################################################
    '
    ' Descrição: Download na Tabela Modbus
    '
    '--------------------------------------------------------------------------------
    ' Retorno : True se o download foi concluído
    '
    '--------------------------------------------------------------------------------
    ' Data de Criação : 15/03/2006
    '
    '--------------------------------------------------------------------------------
    ' Data Última modificação: 20/01/2009
    ' Razão: após sucesso no down, atualiza valores da config (arredonda os valores)
    '--------------------------------------------------------------------------------
    Public Function MCM_FunBool_Download_WBT306() As Boolean
        ' Sends every <equipment>_Config row with Escrita and Pertence both -1 to the device.
        ' Rows, taken in Modbus_End order, are packed into runs of consecutive Offsets, and each
        ' run is split into function 16 writes of at most 50 registers. The configuration name and
        ' date are written next. On success the _Modbus table is refreshed and the _Config values
        ' are rescaled. A send failure, exception reply, CRC error or exhausted retry count shows
        ' a message, closes the progress form and returns False.
        Dim gblnErrorUpdate As Boolean = False
        Dim gintFor As Integer = 0
        Dim gintPartes As Integer = 0
        Dim gintOffset As Integer = 0
        Dim gintNumRetrans As Integer = 0
        Dim gstrNumRetransX As String = CStr(0)
        Dim gstrNumRetrans As String = CStr(0)
        Dim bytModbusCMD As String = CStr(0)
        Dim gstrStrComplete As String = CStr(0)
        Dim gstrStringTemp As String = ""
        Dim gstrSQL As DAO.Recordset
        Dim dbl_PontoDecimal As Single
        Dim gintIdEqui As Integer = 0
        Dim gstrNomeEqui As String = ""
        Try


            ' Every early Exit Function below leaves this False, and only the end of the normal
            ' path sets True. The outer Catch also covers DAO errors.
            MCM_FunBool_Download_WBT306 = False
            Application.UseWaitCursor = True
            Dim strAppName As String = ""
            Dim strAppDate As String = ""
            Dim pstrVersion As String = ""
            Dim intStoreAppDateLength As Integer = 0
            ' The name and date fetched here, joined, are the text written to the device after the
            ' last register block.
            Call Sub_GetConfigurationNameAndDataTime(strAppName, strAppDate)
            pstrVersion = strAppName & strAppDate

            ' recupera numero e nome equipamento
            Call Sub_GetIDandNomeEqui(gintIdEqui, gstrNomeEqui)


            gstrNumRetrans = "SELECT * FROM " & gstrNomeEqui & "_Config" & _
                                       " Where Escrita = -1 AND Pertence = -1; "
            ' 6 extra steps are added to the progress range below, on top of the register blocks.
            intStoreAppDateLength = 6
            Dim gintModbusCount As Short = 0

            gstrSQL = gdbTrab.OpenRecordset(gstrNumRetrans, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intTotDBRecords As Integer = 0
            If Not gstrSQL.EOF = True Then
                'contar numero de registros no recordset
                gstrSQL.MoveLast()
                ' A dynaset's RecordCount counts only rows already visited, which is why MoveLast
                ' comes first.
                intTotDBRecords = gstrSQL.RecordCount
                gstrSQL.MoveFirst()
            End If
            gstrSQL.Close()
            Application.UseWaitCursor = True
            frmPrgBar.Show()
            Call sub_EnableImg(True)
            With frmPrgBar
                .imgRXOff.BringToFront()
            End With
            gstrNumRetransX = "SELECT * FROM [" & gstrNomeEqui & "_Config] " & _
                            "WHERE Mnemonico = 'PDMA' ;"
            ' PDMA's Valor in _Config gives the number of decimal places used to scale every
            ' flagged row. After a successful transfer, the same value is passed to the rescale
            ' step.
            dbl_PontoDecimal = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", _
                                                                gstrNumRetransX, "Mnemonico")
            ' byt_CmdStr gains one element for each run of consecutive Offsets. Each element holds
            ' two header chars with the run's start Offset (high, low), then two chars for each
            ' register value.
            Dim byt_Value As Integer = 0, byt_CmdStr(0) As String
            gstrNumRetransX = "SELECT * FROM " & gstrNomeEqui & "_Config" & _
                               " Where Escrita = -1 AND Pertence = -1 ORDER BY Modbus_End ASC; "
            ' Modbus_End sets the packing order, but runs are cut wherever the next row's Offset
            ' is not this Offset + 1. Rows join one run only when Modbus_End and Offset rise
            ' together.
            gstrSQL = gdbTrab.OpenRecordset( _
                   gstrNumRetransX, _
                   DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim isFirstAdd As Boolean = True
            Dim gintCnt As Integer = 0
            Dim int_Offset As Integer = 0
            gstrStrComplete = ""
            Do While gstrSQL.EOF = False
                int_Offset = gstrSQL.Fields("Offset").Value
                ' A Null Valor is sent as 0. Otherwise the value is converted to Integer here and
                ' replaced below when it is scaled.
                If Not IsDBNull(gstrSQL.Fields("Valor").Value) = True Then
                    byt_Value = gstrSQL.Fields("Valor").Value
                Else : byt_Value = 0
                End If
                If IsDBNull(gstrSQL.Fields("Valor").Value) Then
                    byt_Value = 0
                ElseIf gstrSQL.Fields("Valor").Value < &H8000 Then
                    If gstrSQL.Fields("TemPontoDecimal").Value Then
                        ' A decimal setting outside 0 to 3 matches no Case, and the value
                        ' converted above is sent unscaled.
                        Select Case dbl_PontoDecimal
                            Case 0 ' "Valor Sem ponto decimal"
                                byt_Value = CInt(gstrSQL.Fields("Valor").Value * 1)
                            Case 1 ' 1 casa decimal"
                                byt_Value = CInt(gstrSQL.Fields("Valor").Value * 10)
                            Case 2 ' "2 casas decimais"
                                byt_Value = CInt(gstrSQL.Fields("Valor").Value * 100)
                            Case 3 'pontodecimal3 = "3 casas decimais"
                                byt_Value = CInt(gstrSQL.Fields("Valor").Value * 1000)
                        End Select
                    Else
                        ' Without the decimal flag, the value goes out as its Integer conversion,
                        ' unscaled.
                        byt_Value = gstrSQL.Fields("Valor").Value
                    End If
                Else
                    Dim dcm_Value As Decimal = 0
                    ' 32768 and above are the stored form of negatives written by the rescale
                    ' routines. dcm_Value recovers the signed value, so 65535.9 becomes −0.1.
                    dcm_Value = (&H10000 - gstrSQL.Fields("Valor").Value) * -1

                    If gstrSQL.Fields("TemPontoDecimal").Value Then
                        Select Case dbl_PontoDecimal
                            Case 0 ' "Valor Sem ponto decimal"
                                byt_Value = CInt(dcm_Value * 1)
                            Case 1 ' 1 casa decimal"
                                byt_Value = CInt(dcm_Value * 10)
                            Case 2 ' "2 casas decimais"
                                byt_Value = CInt(dcm_Value * 100)
                            Case 3 'pontodecimal3 = "3 casas decimais"
                                byt_Value = CInt(dcm_Value * 1000)
                        End Select
                        ' Folds the scaled negative back into 16 bits: −0.1 × 100 = −10, and 65536
                        ' − 10 = 65526.
                        byt_Value = &H10000 - (byt_Value * -1)
                    Else
                        byt_Value = CInt(dcm_Value * 1)
                        ' Unflagged negatives are only sign-folded: 65526 gives −10, then 65526
                        ' again.
                        byt_Value = &H10000 - (byt_Value * -1)
                    End If
                End If

                ' The first row opens element 0 with its own Offset header. Later rows in the same
                ' run append only their value.
                If isFirstAdd Then
                    isFirstAdd = False
                    ' Each 16-bit number goes out high byte first, as Modbus registers are sent.
                    ' The value 65526 becomes Chr(255) & Chr(246).
                    gstrStrComplete = Chr(int_Offset \ 256) & _
                                    Chr(int_Offset Mod 256) & _
                                    Chr(byt_Value \ 256) & _
                                    Chr(byt_Value Mod 256)

                Else
                    gstrStrComplete = gstrStrComplete & _
                                    Chr(byt_Value \ 256) & _
                                    Chr(byt_Value Mod 256)
                End If
                '* Armazena string em vetor de strings
                byt_CmdStr(gintCnt) = gstrStrComplete
                '* Próximo registro
                gstrSQL.MoveNext()
                ' At the last row, the finished element has already been stored, so the loop ends
                ' without reading Offset from EOF.
                If gstrSQL.EOF = True Then Exit Do
                ' Offset+1 on the next row keeps the run. Otherwise a new element starts with the
                ' next row's Offset. Offsets 10, 11 and 15 give one element for 10–11 and one for
                ' 15.
                If int_Offset = gstrSQL.Fields("Offset").Value - 1 Then
                Else
                    gintCnt = gintCnt + 1
                    ReDim Preserve byt_CmdStr(gintCnt)
                    ' The next element starts from only its two-char header, and the next row
                    ' appends its value.
                    gstrStrComplete = Nothing
                    int_Offset = gstrSQL.Fields("Offset").Value

                    gstrStrComplete = Chr(int_Offset \ 256) & _
                                Chr(int_Offset Mod 256)
                End If
            Loop
            gstrSQL.Close()
            ' gintCnt is the last element's index, so the range set here is that index plus the 6
            ' extra steps.
            sub_SettingPartProg(1, gintCnt + intStoreAppDateLength)
            ' Retorna Valor no Form
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = gintCnt + intStoreAppDateLength
            '* Inicializa barra de progressão
            frmMain.sbStatusBar_Panel3.Visible = True
            Dim gintcount As Long = 0

            ' Each element goes out as one or more write frames, and each frame is retried on its
            ' own.
            For gcteFor As Integer = 0 To gintCnt

                Application.DoEvents()
                ' Processa o elemento do vetor
                gstrStrComplete = ""
                ' Reads the run's start Offset back from the two header chars, high byte first.
                int_Offset = (Asc(Mid(byt_CmdStr(gcteFor), 1, 1)) * 256) + _
                             (Asc(Mid(byt_CmdStr(gcteFor), 2, 1)))
                ' Register count = (length − 2 header chars) / 2. bytModbusCMD holds twice that,
                ' the data byte count.
                byt_Value = Len(byt_CmdStr(gcteFor)) / 2 - 1
                bytModbusCMD = (byt_Value) * 2
                ' Removes the header, leaving only the data chars to split into chunks.
                byt_CmdStr(gcteFor) = Mid(byt_CmdStr(gcteFor), 3)
                ' Splits the data into chunks of 100 chars (50 registers). 130 chars give 2 chunks
                ' (100 + 30). 200 chars give 3, reduced to 2 below because the remainder is 0.
                gintPartes = Len(byt_CmdStr(gcteFor)) \ 100 + 1
                gintOffset = Len(byt_CmdStr(gcteFor)) Mod 100
                ' The reduction is skipped for a single chunk, so a run of exactly 50 registers
                ' still sends one frame.
                If gintOffset = 0 And Not gintPartes = 1 Then
                    gintPartes = gintPartes - 1
                End If
                For gintFor = 1 To gintPartes
                    Try
                        Call sub_RxTxImg(False)
                        gintcount = gintcount + 1
                        ' Progress updates are inside their own Try, so a failure there does not
                        ' stop the transfer.
                        sub_UpdatePrgBar(CInt(gintcount), False)
                        frmMain.sbStatusBar_Panel3.Value = CInt(gintcount)
                    Catch ex As Exception
                    End Try
                    Application.DoEvents()
                    'a variável "gintdest" esta porque, quando monta os blocos de 100 
                    Dim gintdest As Integer = 0
                    ' All three branches build the same function 16 frame: ID, &H10, start high,
                    ' start low, register count high, register count low, byte count, then the
                    ' data. Chunk n starts at int_Offset + 50 × (n − 1). The first two branches
                    ' take exactly 100 chars, and the last takes whatever remains.
                    If gintPartes = gintFor And gintOffset = 0 Then
                        gstrStrComplete = _
                        Mid(byt_CmdStr(gcteFor), ((100 * (gintFor - 1)) + 1), 100)
                        ' Example: a run starting at Offset 40 sends its second chunk to 40 + 50 =
                        ' 90.
                        gintdest = CInt(int_Offset + (gintFor - 1) * 50)
                        gstrStrComplete = _
                        Chr(gbytID) & Chr(&H10) & Chr(gintdest \ 256) & _
                        Chr(gintdest Mod 256) & Chr((Len(gstrStrComplete) / 2) \ 256) & _
                        Chr(CInt((Len(gstrStrComplete) / 2) Mod 256)) & _
                        Chr(Len(gstrStrComplete)) & gstrStrComplete
                    ElseIf gintFor <> gintPartes Then
                        gstrStrComplete = _
                        Mid(byt_CmdStr(gcteFor), ((100 * (gintFor - 1)) + 1), 100)
                        gintdest = CInt(int_Offset + (gintFor - 1) * 50)
                        gstrStrComplete = _
                        Chr(gbytID) & Chr(&H10) & Chr(gintdest \ 256) & _
                        Chr(gintdest Mod 256) & Chr((Len(gstrStrComplete) / 2) \ 256) & _
                        Chr(CInt((Len(gstrStrComplete) / 2) Mod 256)) & _
                        Chr(Len(gstrStrComplete)) & gstrStrComplete
                    Else
                        gstrStrComplete = _
                        Mid(byt_CmdStr(gcteFor), ((100 * (gintFor - 1)) + 1))
                        gintdest = CInt(int_Offset + (gintFor - 1) * 50)
                        gstrStrComplete = _
                        Chr(gbytID) & Chr(&H10) & Chr(gintdest \ 256) & _
                        Chr(gintdest Mod 256) & Chr((Len(gstrStrComplete) / 2) \ 256) & _
                        Chr(CInt((Len(gstrStrComplete) / 2) Mod 256)) & _
                        Chr(Len(gstrStrComplete)) & gstrStrComplete
                    End If
                    ' Aguarda resposta do equipamento por na máximo 0,5 segundos
                    gstrStringTemp = ""
                    ' 8 is the size of a function 16 reply: address, function, start (2), quantity
                    ' (2) and CRC (2).
                    gintModbusCount = 8
                    Thread.Sleep(10)
                    gstrStringTemp = ""
                    ' Up to gbytNumRetrans + 1 tries. The try number is passed to
                    ' MCO_FunboolEnvRecDado with each send.
                    For gintNumRetrans = 1 To gbytNumRetrans + 1
                        ' Envia comando de leitura
                        If Not MCO_FunboolEnvRecDado(gintNumRetrans, gstrStrComplete, gstrStringTemp, gintModbusCount, False, 200) Then
                            MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                        ' A reply whose first four bytes are all zero is sent once more, with 1000
                        ' instead of 200 as the last argument, and a failure there aborts like the
                        ' first send. A reply shorter than four chars skips this resend and goes
                        ' on to the length check below.
                        If Len(gstrStringTemp) >= 4 AndAlso (Asc(Mid(gstrStringTemp, 1, 1)) = 0 And Asc(Mid(gstrStringTemp, 2, 1)) = 0 And _
                        Asc(Mid(gstrStringTemp, 3, 1)) = 0 And Asc(Mid(gstrStringTemp, 4, 1)) = 0) Then
                            gstrStringTemp = ""

                            Thread.Sleep(10)

                            If Not MCO_FunboolEnvRecDado(gintNumRetrans, gstrStrComplete, gstrStringTemp, gintModbusCount, False, 1000) Then
                                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                                frmPrgBar.Close()
                                Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                        ' Aguarda resposta do equipamento por até 0,5 segundos
                        ' - Caso não retorne da serial (COM1) retorna aqui
                        If gbytTipoConexao < 2 Then
                            Application.DoEvents()
                        End If
                        ' Applied to the reply before its length and CRC are checked.
                        Call MCO_Sub_GeraCRC_TCP_Com(gstrStringTemp)
                        'Verifica CRC
                        If Len(gstrStringTemp) > 2 Then
                            ' A good CRC without function byte &H90 counts as accepted and leaves
                            ' the retry loop. &H90 is &H10 with the high bit set, the Modbus
                            ' exception form of function 16, and its third byte carries the
                            ' exception code.
                            If MCO_funbool_ComparaCRC(gstrStringTemp) Then
                                'Verifica se erro
                                If Not (Asc(Mid(gstrStringTemp, 2, 1)) = &H90) Then
                                    Exit For
                                Else
                                    If Asc(Mid(gstrStringTemp, 2, 1)) = &H90 Then
                                        ' For equipment ID 11, exception code 6 gets its own
                                        ' message. Other codes, and all codes from other
                                        ' equipment, show the generic text followed by the code.
                                        If gintIdEqui = 11 Then
                                            If Asc(Mid(gstrStringTemp, 3, 1)) = 6 Then
                                                MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", MsgBoxStyle.Information)
                                            Else
                                                MsgBox(GetStrings(gintLanguage + &H68) & " " & Asc(Mid(gstrStringTemp, 3, 1)) & vbNullString, MsgBoxStyle.Information)
                                            End If
                                        Else
                                            MsgBox(GetStrings(gintLanguage + &H68) & " " & Asc(Mid(gstrStringTemp, 3, 1)) & vbNullString, MsgBoxStyle.Information)
                                        End If
                                        Application.UseWaitCursor = False
                                        frmPrgBar.Close()
                                        frmMain.sbStatusBar_Panel3.Visible = False
                                        Exit Function
                                    End If
                                End If
                                'Frame de resposta com erro de CRC
                            Else
                                ' A CRC mismatch ends the download without retrying.
                                MsgBox(GetStrings(gintLanguage + &H6A), MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function


                            End If
                        End If

                        'Verifica se transmitiu o comando o número de vezes correto sem resposta
                        If gintNumRetrans > gbytNumRetrans Then
                            ' Reached only when the reply was 2 chars or fewer. Before the last
                            ' try the loop sends again, and on the last try the download ends with
                            ' the no-response message.
                            MsgBox(GetStrings(gintLanguage + &H63), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function

                        End If

                    Next
                Next

            Next

            ' One more progress step, for the name and date write that follows.
            gintcount = gintcount + 1
            sub_UpdatePrgBar(CInt(gintcount), False)
            frmMain.sbStatusBar_Panel3.Value = CInt(gintcount)

            Dim arMajorVer As Int32 = 0
            Dim arMinorVer As Int32 = 0
            Dim arBuildVerq As Int32 = 0
            ' recupera versão de Firmware
            Dim blnStsVersion As Boolean = FunGetFirmwareVersion(arMajorVer, arMinorVer, arBuildVerq)
            If arMajorVer > 1 Or (arMajorVer = 1 And arMinorVer >= 0) Then
                ' Newer firmware: a function 16 write at address bytes &HAA &HAA, with register
                ' count Len/2 and byte count Len, followed by the text. A 6-byte reply is
                ' expected.
                gstrStrComplete = Chr(gbytID) & Chr(&H10) & Chr(&HAA) & Chr(&HAA) & Chr(Len(pstrVersion) / 2 / &H100) & Chr(Len(pstrVersion) / 2 Mod &H100) & Chr(Len(pstrVersion)) & pstrVersion
                gintModbusCount = 6
            Else
                ' Older firmware: ID, "A" and the text, with a 4-byte reply expected.
                gstrStrComplete = Chr(gbytID) & "A" & pstrVersion
                gintModbusCount = 4
            End If
            Dim gintNumRetransX As Integer = 0
            gstrStringTemp = ""
            ' Same retry rules as for the register blocks, except there is no resend on an
            ' all-zero reply.
            For gintNumRetrans = 1 To gbytNumRetrans + 1
                'write version Firmware
                If Not MCO_FunboolEnvRecDado(gintNumRetrans, gstrStrComplete, gstrStringTemp, gintModbusCount, False, 0) Then
                    MsgBox(GetStrings(gintLanguage + &H66), MsgBoxStyle.Critical, GetStrings(gintLanguage + &H67))
                    frmPrgBar.Close() ' atualiza status
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                ' Aguarda resposta do equipamento por até 0,5 segundos
                ' - Caso não retorne da serial (COM1) retorna aqui
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If
                Call MCO_Sub_GeraCRC_TCP_Com(gstrStringTemp)
                If Len(gstrStringTemp) > 2 Then
                    If MCO_funbool_ComparaCRC(gstrStringTemp) Then
                        ' A reply whose function byte is &HC1 is not accepted, and the loop tries
                        ' again; after the last try the no-response message is shown. A reply
                        ' whose function byte is &H90 shows its exception code and ends the
                        ' download. Any other reply with a good CRC counts as success.
                        If Not (Asc(Mid(gstrStringTemp, 2, 1)) = &HC1 Or Asc(Mid(gstrStringTemp, 2, 1)) = &H90) Then
                            Exit For
                        Else
                            If Asc(Mid(gstrStringTemp, 2, 1)) = &H90 Then
                                MsgBox(GetStrings(gintLanguage + &H68) & " " & Asc(Mid(gstrStringTemp, 3, 1)) & vbNullString, MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                    Else
                        MsgBox(GetStrings(gintLanguage + &H6A), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If
                End If
                'Verifica se transmitiu o comando o número de vezes correto sem resposta
                If gintNumRetrans > gbytNumRetrans Then
                    MsgBox(GetStrings(gintLanguage + &H63), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If
            Next

            'Atualiza tabela Modbus quando download total
            Dim gintPertence As Integer = 0
            Dim gblnUpdatePertence As Boolean = False
            ' Refreshes _Modbus with gintPertence 0. Only when that succeeds is _Config rescaled.
            ' The rescale result is not checked, and the download reports True either way.
            gblnUpdatePertence = Funbln_UpdateTabelaModbusCmd03(gintPertence)
            If gblnUpdatePertence Then
                Call Mod_Funbool_UpdateConfigAposDownloadWBT306(CInt(dbl_PontoDecimal))
            End If
            frmPrgBar.Close() ' atualiza status
            frmMain.sbStatusBar_Panel3.Visible = False
            ' The only place that sets True, after both the register blocks and the name write
            ' were accepted.
            MCM_FunBool_Download_WBT306 = True
            Application.UseWaitCursor = False
        Catch ex As Exception
            ' Any exception, DAO or comms, shows the no-response message. The result stays False
            ' from the start of the Try.
            MsgBox(GetStrings(gintLanguage + &H63))
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Application.UseWaitCursor = False
        End Try
    End Function

    '---------------------------------------------------------------------------------------------------------------------
    'Função..........: Mod_AtualizaDBCanal
    'Descrição.......: Salva dados de config e de configurações adicionais do equip.(alguns parâmetros são guardados 
    '                  individualmente em outra tabela, visto que podem sofrer modificação pelo usuário)
    'Data de Criação.: 17/02/2008
    '---------------------------------------------------------------------------------------------------------------------
    Public Sub Mod_AtualizaDBCanalWBT306()

        ' Saves the configuration screen's data when frmWBT306_Config is open, and does nothing
        ' otherwise. Only the first open form with that name is handled, because the loop exits
        ' after it.
        Dim frmItem As Form

        For Each frmItem In My.Application.OpenForms

            Select Case frmItem.Name
                Case "frmWBT306_Config"
                    With frmWBT306_Config
                        ' When online, the download/upload form is either flagged to be shown
                        ' through gblnShowfrmWBT306_Dwl_Up (if closed) or closed and shown again
                        ' (if open).
                        If gintOnLineStatus Then
                            If Not Mod_General.MGE_CheckIsFormOpened("frmWBT306_Dwl_Up") Then
                                gblnShowfrmWBT306_Dwl_Up = True
                            Else
                                frmWBT306_Dwl_Up.Close()
                                frmWBT306_Dwl_Up.Show()
                            End If
                        End If

                        'salva dados de config, com a célula em edição dos grids já gravada
                        .dgViewLinXS.EndEdit()
                        .dgViewLinRS.EndEdit()
                        ' Saving runs only after both grids have committed their editing cells, so
                        ' the value being typed is included.
                        .FunBlnSalvarConfigDB_WBT306()
                    End With
                    Exit For
            End Select

        Next frmItem

    End Sub

    '-----------------------------------------------------------------------------
    ' Data Última modificação: 05/03/2009
    ' Motivo: Quando comando Habilita/Desabilita Ajustes (OK) for dado, valida
    ' a resposta do comando para acionar de fato a habiltação (39488) ou não (255)
    Public Function Funbln_CheckStatusAfterCmdCalibWBT306() As Boolean
        ' Reads the stored STS value from <equipment>_Modbus and shows or hides the calibration
        ' controls from its bit &H200. Returns True once the screen was updated, and False when
        ' the form is closed or the read gives -1.
        Dim strSql As String = ""
        Dim gintModbusVal As Integer = 0
        If Mod_General.MGE_CheckIsFormOpened("frmWBT306_Config") Then
            Dim gintIdEqui As Integer = 0
            Dim gstrNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(gintIdEqui, gstrNomeEqui)
            strSql = "SELECT * FROM [" & gstrNomeEqui & "_Modbus]" & _
                      " WHERE Mnemonico = 'STS'" & " ;"
            ' The value is rounded to Integer by CInt. -1 is treated as a failed read, and the
            ' screen is left unchanged.
            gintModbusVal = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico"))
            If gintModbusVal = -1 Then
                Exit Function
            Else
                ' When bit 0x200 of STS is clear, the calibration registers are hidden here, and
                ' when it is set they are shown, as in Funbln_CheckStatusCalibWBT306 and
                ' Funbl_GetValueToCheckStatusCalibWBT306.
                If (gintModbusVal And &H200) = 0 Then
                    frmWBT306_Config.gbPrmControle.Visible = False
                    frmWBT306_Config.cmdPassword.Text = "Habilita Ajustes"
                    ' Besides the screen, this changes Pertence on the calibration rows in both
                    ' tables, and so changes what the next download sends.
                    Call fun_blnCtrlShowRegCalibWBT306(False)
                Else
                    frmWBT306_Config.gbPrmControle.Visible = True
                    frmWBT306_Config.cmdPassword.Text = "Desabilita Ajustes"
                    Call fun_blnCtrlShowRegCalibWBT306(True)
                End If
                Funbln_CheckStatusAfterCmdCalibWBT306 = True
            End If
        End If
    End Function

    '-----------------------------------------------------------------------------
    ' Data Última modificação: 05/03/2009
    ' Motivo: Checar se recursos de calibração estão habilitados
    Public Function Funbln_CheckStatusCalibWBT306(Optional ByRef pblnIsRegShow As Boolean = False) As Boolean
        ' Applies the same bit &H200 test to the stored STS, reporting through pblnIsRegShow. The
        ' function's own result is never assigned, so callers read the outcome from pblnIsRegShow.
        Dim strSql As String = ""
        Dim gintModbusVal As Integer = 0
        If Mod_General.MGE_CheckIsFormOpened("frmWBT306_Config") Then
            Dim gintIdEqui As Integer = 0
            Dim gstrNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(gintIdEqui, gstrNomeEqui)
            strSql = "SELECT * FROM [" & gstrNomeEqui & "_Modbus]" & _
                      " WHERE Mnemonico = 'STS'" & " ;"
            gintModbusVal = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico"))
            ' On -1, pblnIsRegShow keeps the value the caller passed, which is False when the
            ' Optional argument is omitted.
            If gintModbusVal = -1 Then
                Exit Function
            Else
                If (gintModbusVal And &H200) = &H200 Then
                    frmWBT306_Config.gbPrmControle.Visible = True
                    frmWBT306_Config.cmdPassword.Text = "Desabilita Ajustes"
                    Call fun_blnCtrlShowRegCalibWBT306(True)
                    pblnIsRegShow = True
                Else
                    ' Unlike the other two routines, this branch leaves gbPrmControle.Visible as
                    ' it is.
                    frmWBT306_Config.cmdPassword.Text = "Habilita Ajustes"
                    Call fun_blnCtrlShowRegCalibWBT306(False)
                    pblnIsRegShow = False
                End If
            End If
        End If
    End Function

    '-----------------------------------------------------------------------------
    ' Data Última modificação: 05/03/2009
    ' Motivo: Checar se recursos de calibração estão habilitados
    'Retorna status a fim de determinar se mostra ou não parâmetros restritos
    Public Function Funbl_GetValueToCheckStatusCalibWBT306(ByRef pblnIsRegShow As Boolean) As Boolean
        ' Same show/hide as Funbln_CheckStatusCalibWBT306, but the value comes from the device
        ' through FunBlnSendGenericCmd03 instead of the stored table.
        Dim strSql As String = ""
        Dim gintModbusVal As Integer = 0
        ' Reset first, so a closed configuration form returns pblnIsRegShow = False.
        pblnIsRegShow = False
        If Mod_General.MGE_CheckIsFormOpened("frmWBT306_Config") Then
            Dim gintIdEqui As Integer = 0
            Dim gstrNomeEqui As String = ""
            ' The call's Boolean result is ignored. If it leaves gintModbusVal at 0, the bit test
            ' fails and the controls are hidden.
            FunBlnSendGenericCmd03(11, gintModbusVal)
            If (gintModbusVal And &H200) = &H200 Then
                frmWBT306_Config.gbPrmControle.Visible = True
                frmWBT306_Config.cmdPassword.Text = "Desabilita Ajustes"
                Call fun_blnCtrlShowRegCalibWBT306(True)
                pblnIsRegShow = True
            Else
                frmWBT306_Config.gbPrmControle.Visible = False
                frmWBT306_Config.cmdPassword.Text = "Habilita Ajustes"
                Call fun_blnCtrlShowRegCalibWBT306(False)
                pblnIsRegShow = False
            End If
        End If
    End Function

    '-----------------------------------------------------------------------------------------------------------
    ' Função..........: FunBlnUploadConfigWBT306
    ' Parâmetros Entrada: Nenhum
    ' Parâmetros Saída..: Nenhum.
    ' Retorno.........: Retorna true se o upload foi concluído
    ' Descrição.......: Rotina usada para fazer upload da base de dados 
    ' Data de Criação.: 04/06/2009
    '-----------------------------------------------------------------------------------------------------------
    Public Function FunBlnUploadConfigWBT306() As Boolean
        ' Reads the device's registers with function 3, in blocks of up to 100 starting at address
        ' 0, and stores each register on the _Modbus row with the matching Offset.
        ' Mod_Funbool_UpdateUploadWBT306 then copies and rescales them into _Config, using the
        ' PDMA register read along the way. Port or setup failures return False after turning
        ' polling off. Send errors, exception replies, CRC errors and exhausted retries show a
        ' message, log both frames and return False.
        Dim blnAux As Boolean = False    ' variável auxiliar
        Dim gintNumRetrans As Integer = 0    ' variável auxiliar
        Dim gintFor As Integer = 0    ' variável auxiliar
        Dim gintPartes As Integer = 0    ' variável auxiliar
        Dim gintOffset As Integer = 0    ' variável auxiliar
        Dim gintQtd As Integer = 0    ' variável auxiliar
        Dim gintQtdParam As Integer = 0    ' variável auxiliar
        Dim gintQtdMod As Integer = 0    ' variável auxiliar
        Dim gintNumCom As Integer = 0    ' variável auxiliar
        Dim gintRegInic As Integer = 0    ' variável auxiliar
        Dim gintRegInicRx As Integer = 0    ' variável auxiliar
        Dim gintRegFin As Integer = 0    ' variável auxiliar
        Dim gintContador As Integer = 0    ' variável auxiliar
        Dim gintInd As Integer = 0 'variável auxiliar
        Dim gintcount As Int32 = 0
        Dim strStringTemp As String = String.Empty    ' variável auxiliar
        Dim gstrStrComplete As String = String.Empty
        Dim gstrSQL As String = String.Empty    ' variável auxiliar
        Dim pstrErrorMsg As String = String.Empty    ' variável auxiliar

        ' Inicializa variável
        FunBlnUploadConfigWBT306 = False

        '* Seta flag de upload
        gblnUpload = True

        'Trata conexão
        ' Trata formato da porta (EVEN=par, ODD = ímpar)
        If StrComp(gstrParidade, "EVEN", 1) = 0 Then
            ' The parity setting becomes "parity,8,1". StrComp with 1 compares as text, and
            ' anything other than EVEN or ODD gives no parity.
            gstrConfigPorta = "E,8,1"

        ElseIf StrComp(gstrParidade, "ODD", 1) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If
        blnAux = False
        pstrErrorMsg = Nothing

        ' A True blnAux signals a port problem, with its text in pstrErrorMsg.
        Call MCO_SubChecaPortaCom(blnAux, pstrErrorMsg)

        If blnAux = True Then
            MsgBox(pstrErrorMsg, _
                    vbCritical, gcstPrgExcp)
            System.Windows.Forms.Application.UseWaitCursor = False
            ' desabilita funçao polling
            gblnIsCommPolling.IsCommPoll = False
            ' This early return comes before frmPrgBar is shown, so only the cursor and polling
            ' need resetting.
            Exit Function
        End If

        ' Trata tipo de conexão
        If gbytTipoConexao < 2 Then
            '* Ajusta Porta COM
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

            ' On a bad port number, polling is turned off and the function returns False without a
            ' message from here.
            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then
            ' Connection type 2 uses the network connection instead of the COM port settings.
            Call sub_ConnectEneth()
        End If

        Application.UseWaitCursor = True

        frmPrgBar.Show()

        ' The configuration form is closed before reading, and the upload does not reopen it.
        If MGE_CheckIsFormOpened("frmWBT306_Config") = True Then
            frmWBT306_Config.Close()
        End If

        '* Habilita imagens
        Call sub_EnableImg(True)

        ' seta form frmPrgBar em evidência
        frmPrgBar.Show()
        ' captura máximo de registros
        With frmPrgBar
            ' dá evidência ao imgRXOff
            .imgRXOff.BringToFront()
        End With

        Dim gstrSQL1 As DAO.Recordset
        Dim gintIdEqui As Integer = 0
        Dim gstrNomeEqui As String = ""
        Dim bln_ExeConfig As Boolean = False
        Dim int_QuantReg As Int32 = 0

        Dim int_StartBufferReg As Int32 = 0
        Dim int_QuantAddRegs As Int32 = 0
        Dim int_RegPerComand As Int32 = 0
        Dim str_FrameComand As String = ""
        Dim frameIn As String = ""
        Dim frameOut As String = ""
        Dim int_ModbusRegCount As Int32 = 0
        Dim Flag_ReadRegCont As Int32 = 0
        Dim Flag_ReadRegTotCont As Int32 = 0
        Dim int_StoreAppDateLength As Int32 = 0
        Dim int_MnemStoreAppDateLength As Int32 = 0
        Dim int_QuantAddOffset As Int32 = 0
        Dim int_IndexLoop As Int32 = 0
        Dim int_MnemLoop As Int32 = 0
        Dim int_ValueName As Int32 = 0
        Dim int_ValueModbus As Int32 = 0
        Dim str_ValueMnem As String = String.Empty

        frmMain.sbStatusBar_Panel3.Visible = True

        ' recupera numero e nome equipamento
        Call Sub_GetIDandNomeEqui(gintIdEqui, gstrNomeEqui)

        ' recupera número de comandos 06H a serem enviados
        int_QuantReg = 0
        ' The number of participating rows sets how many registers are read: addresses 0 up to
        ' that count − 1.
        str_FrameComand = "SELECT * FROM [" & gstrNomeEqui & "_Modbus] WHERE Pertence = -1; "
        gstrSQL1 = gdbTrab.OpenRecordset(str_FrameComand, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not gstrSQL1.EOF = True Then
            gstrSQL1.MoveFirst()
            ' conta registros
            gstrSQL1.MoveLast()
            int_QuantReg = gstrSQL1.RecordCount
            gstrSQL1.MoveFirst()
        End If
        gstrSQL1.Close()
        str_FrameComand = Nothing

        ' Example: 250 rows give 3 blocks, the last of 50 registers. 200 give 3, reduced to 2
        ' blocks of 100 below. 0 rows still give one read of 0 registers.
        int_QuantAddRegs = int_QuantReg \ 100 + 1
        int_RegPerComand = int_QuantReg Mod 100

        'Seta as partes do progress bar
        Call sub_SettingPartProg(2, int_QuantAddRegs)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = int_QuantAddRegs

        ' repete comando
        frmPrgBar.lblStatus.Text = GetStrings(gintLanguage + &H6C)

        If int_RegPerComand = 0 And Not int_QuantAddRegs = 1 Then
            int_QuantAddRegs = int_QuantAddRegs - 1
            int_RegPerComand = 100
        End If
        ' Blocks 1 to n − 1 read 100 registers each. The last block reads int_RegPerComand.
        For Flag_ReadRegCont = 1 To int_QuantAddRegs
            If Flag_ReadRegCont <= int_QuantAddRegs - 1 Then
                ' The start address is (block − 1) × 100, split into high and low bytes. Block 4
                ' gives 300, sent as 1 and 44.
                int_StartBufferReg = (Flag_ReadRegCont - 1) * 100 \ &H100
                int_QuantAddOffset = (Flag_ReadRegCont - 1) * 100 Mod &H100
                int_MnemStoreAppDateLength = 0
                int_StoreAppDateLength = 100
                ' monta frame de leitura
                str_FrameComand = Chr(gbytID) & _
                                  Chr(&H3) & _
                                  Chr(int_StartBufferReg) & _
                                  Chr(int_QuantAddOffset) & _
                                  Chr(int_MnemStoreAppDateLength) & _
                                  Chr(int_StoreAppDateLength)
            Else
                ' monta comando para as sobras
                If int_QuantAddRegs = 1 And Not int_RegPerComand = 0 Then
                    ' Both branches compute the same start address. Only the register count
                    ' differs from the full blocks.
                    int_StartBufferReg = (Flag_ReadRegCont - 1) * 100 \ &H100
                    int_QuantAddOffset = (Flag_ReadRegCont - 1) * 100 Mod &H100
                Else
                    int_StartBufferReg = (Flag_ReadRegCont - 1) * 100 \ &H100
                    int_QuantAddOffset = (Flag_ReadRegCont - 1) * 100 Mod &H100
                End If
                int_MnemStoreAppDateLength = 0
                int_StoreAppDateLength = int_RegPerComand
                ' monta frame de leitura
                str_FrameComand = Chr(gbytID) & _
                                  Chr(&H3) & _
                                  Chr(int_StartBufferReg) & _
                                  Chr(int_QuantAddOffset) & _
                                  Chr(int_MnemStoreAppDateLength) & _
                                  Chr(int_StoreAppDateLength)
            End If
            ' cálculo a quantidade de registros que serão transferidos
            int_ModbusRegCount = ((int_MnemStoreAppDateLength * 256) + _
                                  (int_StoreAppDateLength)) * 2 + 5

            ' int_ModbusRegCount above is the expected reply length: address, function, byte
            ' count, 2 bytes per register and 2 CRC bytes. 100 registers give 205.
            gintcount = gintcount + 1
            Call sub_UpdatePrgBar(gintcount, False)
            frmMain.sbStatusBar_Panel3.Value = gintcount
            ' envia e recebe comando
            For gintNumCom = 1 To gbytNumRetrans + 1
                '* limpa buffer
                frameOut = Nothing

                '*****************************************************************************
                '* Aguarda resposta do equipamento por na máximo 0,5 segundos
                '* - Caso não retorne da serial (COM1) retorna aqui
                '*****************************************************************************

                'gbytNumRetrans = Number retransmissoes  - Configuracao
                'gbytID = Endereço do Equipamento.

                Call sub_RxTxImg(False)
                ' A False return ends the upload at once. Unlike the later error paths, it writes
                ' no log entry.
                If Not MCO_FunboolEnvRecDado(gintNumCom, str_FrameComand, frameOut, CShort(int_ModbusRegCount), False, 100) Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If

                ' Applied to the reply before its length and CRC are checked.
                Call MCO_Sub_GeraCRC_TCP_Com(frameOut)
                '*****************************************************************************
                '* Verifica CRC
                '*****************************************************************************
                If Len(frameOut) > 2 Then
                    ' A good CRC without function byte &H83 is accepted and stored, and the retry
                    ' loop ends after this block.
                    If MCO_funbool_ComparaCRC(frameOut) = True Then

                        '*****************************************************************************
                        '* Verifica se erro
                        '*****************************************************************************
                        If Not (Asc(Mid(frameOut, 2, 1)) = &H83) Then
                            '*****************************************************************************
                            '* pega a diferença de bytes a serem carregados pelo offset inicial e final 
                            '* guardando para comparação
                            '*****************************************************************************

                            int_IndexLoop = (Flag_ReadRegCont - 1) * 100
                            ' The third byte is the data byte count, and the data begins at char
                            ' 4.
                            int_MnemLoop = Asc(Mid(frameOut, 3, 1))
                            frameOut = Mid(frameOut, 1 + 3, int_MnemLoop)
                            ' The last Offset covered by this reply. Block 2 with 200 data bytes
                            ' covers offsets 100 to 199.
                            int_ValueModbus = (int_IndexLoop + (int_MnemLoop / 2)) - 1
                            '* Determina o parâmetro da primeira linha a ser atualizado na configuração
                            gstrSQL = "SELECT * FROM [" & gstrNomeEqui & "_Modbus] WHERE " & _
                                             "Offset" & " >= " & int_IndexLoop & " AND " & _
                                             "Offset" & " <= " & int_ValueModbus & _
                                              " ORDER BY Offset ASC ;"

                            ' Selects every row in that Offset range, whatever its Pertence flag.
                            gstrSQL1 = gdbTrab.OpenRecordset( _
                                gstrSQL, _
                                DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If Not gstrSQL1.EOF = True Then
                                ' Rows receive data by position, two chars each in Offset order.
                                ' Values land on the right rows only when the range holds exactly
                                ' one row per Offset.
                                int_IndexLoop = 1
                                While Not gstrSQL1.EOF = True
                                    gstrSQL1.Edit()

                                    ' PDMA's register is kept as the decimal setting for the copy
                                    ' step. If no PDMA row falls in the range read, int_ValueName
                                    ' stays 0, meaning no decimals.
                                    If StrComp(CStr(gstrSQL1.Fields("Mnemonico").Value), "PDMA", vbTextCompare) = 0 Then
                                        int_ValueName = (Asc(Mid(frameOut, int_IndexLoop, 1)) * 256) + _
                                                         (Asc(Mid(frameOut, int_IndexLoop + 1, 1)))
                                    End If

                                    ' Register value, high byte first: Chr(1) & Chr(44) gives 300.
                                    int_ValueModbus = (Asc(Mid(frameOut, int_IndexLoop, 1)) * 256) + _
                                    (Asc(Mid(frameOut, int_IndexLoop + 1, 1)))

                                    'Atualiza valores do recebido na tabela Modbus
                                    gstrSQL1.Fields("Valor").Value = int_ValueModbus

                                    int_IndexLoop = int_IndexLoop + 2
                                    gstrSQL1.Update()
                                    gstrSQL1.MoveNext()
                                End While
                            End If
                            gstrSQL1.Close()

                            'Aguarda próximo comando
                            Exit For
                        Else
                            ' Frame de resposta com erro Cod Modbus
                            If Asc(Mid(frameOut, 2, 1)) = &H83 Then
                                ' &H83 is function 3 with the high bit set, the Modbus exception
                                ' reply. Its code is shown, and both frames are logged.
                                MsgBox(GetStrings(gintLanguage + &H68) & " " & Asc(Mid(frameOut, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                                frmPrgBar.Close()
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Mod_General.Mod_SubRegistraLogError("BufferOut: " & Mod_Comm.DebugBin(str_FrameComand))
                                Mod_General.Mod_SubRegistraLogError("BufferIn: " & Mod_Comm.DebugBin(frameOut))
                                Exit Function
                            End If
                        End If
                    Else
                        ' Mensagem de erro caso o CRC não seja OK
                        MsgBox(GetStrings(gintLanguage + &H6A) & vbLf & vbCr & GetStrings(gintLanguage + &H6D), _
                            MsgBoxStyle.Critical)
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Mod_General.Mod_SubRegistraLogError("BufferOut: " & Mod_Comm.DebugBin(str_FrameComand))
                        Mod_General.Mod_SubRegistraLogError("BufferIn: " & Mod_Comm.DebugBin(frameOut))
                        Exit Function
                    End If
                End If
                ' Reached only when the reply was 2 chars or fewer. Before the last try the block
                ' is sent again, and on the last try the upload ends.
                If gintNumCom > gbytNumRetrans Then
                    ' Verifica se transmitiu o comando o número de vezes correto sem resposta
                    MsgBox(GetStrings(gintLanguage + &H63) & vbLf & vbCr & GetStrings(gintLanguage + &H6D), _
                           MsgBoxStyle.Critical)
                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Mod_General.Mod_SubRegistraLogError("BufferOut: " & Mod_Comm.DebugBin(str_FrameComand))
                    Mod_General.Mod_SubRegistraLogError("BufferIn: " & Mod_Comm.DebugBin(frameOut))
                    Exit Function
                End If
            Next
        Next
        'atualiza flag de atualização

        If Not Mod_Funbool_UpdateUploadWBT306(int_ValueName, gstrNomeEqui) Then
            MsgBox(GetStrings(gintLanguage + &H6E), MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False
        End If

        ' The status bar shows Offline after an upload, whatever the copy result was.
        frmMain.stBarLblOnOff.Text = "Offline"

        frmPrgBar.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBlnUploadConfigWBT306 = True
    End Function

    '**************************************************************************************
    '
    ' Projeto: AplicativoWMT305_Config
    '
    '################################################################################
    '
    ' Nome: "MDBFunInt_GetOffsetWBT306"
    '
    '################################################################################
    '
    ' Descrição: devolve offset
    '
    '--------------------------------------------------------------------------------
    ' Retorno : offset do mnemônico, -1 caso não encontrado ou em erro
    '
    '--------------------------------------------------------------------------------
    ' Data de Criação : 04/06/2009
    '
    '--------------------------------------------------------------------------------

    Public Function MDBFunInt_GetOffsetWBT306(ByVal pstrMnemonico As String) As Integer

        ' Returns the Offset of the first <equipment>_Config row with the given Mnemonico, using
        ' its own OleDb connection to Trab.mdb instead of gdbTrab. Returns -1 when no row matches,
        ' Offset is Null, or any step throws.
        Try
            ' cria variáveis para acesso ao banco de dados
            Dim StrConn As New System.Data.OleDb.OleDbConnection
            Dim StrCmn As New System.Data.OleDb.OleDbCommand
            Dim StrRec As System.Data.OleDb.OleDbDataReader

            'Abre conexão com a nova base de dados
            StrConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            Dim gstrConnErr As ConnectionState = StrConn.State
            'testa connection state dos parâmetros

            If StrConn.State = ConnectionState.Closed Then
                ' A new connection always starts Closed, so it is opened here.
                StrConn.Open()
            End If

            ' recupera numero e nome equipamento
            Dim gintIdEqui As Integer = 0
            Dim gstrNomeEqui As String = ""

            Call Sub_GetIDandNomeEqui(gintIdEqui, gstrNomeEqui)
            ' Seta compilador SQL na conexão
            StrCmn.Connection = StrConn
            ' OleDb binds "?" placeholders by position, so "@Mnemonico" is only a label. The
            ' mnemonic is passed as a parameter rather than concatenated.
            StrCmn.CommandText = "SELECT * FROM [" & gstrNomeEqui & "_Config] WHERE Mnemonico = ?; "
            ' Nothing is sent as an empty string, which matches no ordinary mnemonic.
            StrCmn.Parameters.AddWithValue("@Mnemonico", If(pstrMnemonico, String.Empty))
            StrRec = StrCmn.ExecuteReader()
            ' With no matching row, or a Null Offset, the result is -1.
            If StrRec.Read() AndAlso Not IsDBNull(StrRec("Offset")) Then
                MDBFunInt_GetOffsetWBT306 = CInt(StrRec("Offset"))
            Else
                MDBFunInt_GetOffsetWBT306 = -1
            End If

            ' fecha recordset conexão e comando
            StrRec.Close()
            ' On the exception path these disposals are skipped.
            StrCmn.Dispose()
            StrConn.Dispose()
        Catch Exp As Exception
            MDBFunInt_GetOffsetWBT306 = -1
        End Try
    End Function

    ''' <summary>
    ''' Calibration function codes: the byte after the password in an "@" frame (ID, "@", password high,
    ''' password low, code, four data bytes), as the repeat frmWBT306_Calibracao.2 writes them in figures.
    ''' </summary>
    Public Enum enumWBT300_ComandoExec
        ' The codes no copy of the screen writes are placed where this numbering leaves room: 1 to 5 before
        ' the 20 mA span (the XS/RS scales as Mod_Comm orders them, the 4 mA twin), 9 between the AD1 span
        ' and Button1's 10, the serial, save and default after 16, in Mod_Comm's order.
        XS_AZERO = 1
        XS_SPAN = 2
        RS_AZERO = 3
        RS_SPAN = 4
        DA0_CONSTANTE4MA = 5
        DA0_CONSTANTE20MA = 6
        AD0_AZERO = 7
        AD0_SPAN = 8
        DA1_CANAL1 = 9
        DA1_CONSTANTE4MA = 11
        DA1_CONSTANTE20MA = 12
        AD1_AZERO = 13
        AD1_SPAN = 14
        DA2_CONSTANTE4MA = 15
        DA2_CONSTANTE20MA = 16
        TROCA_SERIAL = 17
        SALVAR = 18
        DEFAULT_CALIB = 19
    End Enum

    ''' <summary>
    ''' CommandIndex of the calibration commands queued in gAsyncCmmdSend (Mod_Comm's gcstAsyncOL*WBT306 values, as
    ''' the repeat frmWBT306_Calibracao.2 writes them in figures).
    ''' </summary>
    Public Enum enumWBT300_Comando
        ''' <summary>
        ''' Member names repeat those of enumWBT300_ComandoExec from DA0_CONSTANTE20MA on, but the
        ''' values come from Mod_Comm's constants. The same name does not mean the same number in
        ''' the two enums.
        ''' </summary>
        DA0_CONSTANTE20MA = gcstAsyncOLSendCalibWBT306SpanCurr20mA
        AD0_AZERO = gcstAsyncOLSendCalibWBT306ZeroAD1
        AD0_SPAN = gcstAsyncOLSendCalibWBT306SpanAD1
        DA1_CONSTANTE4MA = gcstAsyncOLSendCalibWBT306VC3DA
        DA1_CONSTANTE20MA = gcstAsyncOLSendCalibWBT306VC4DA
        AD1_AZERO = gcstAsyncOLSendCalibWBT306ZeroPT100
        AD1_SPAN = gcstAsyncOLSendCalibWBT306SpanPT100
        DA2_CONSTANTE4MA = gcstAsyncOLSendCalibWBT306SaidaCurr1
        DA2_CONSTANTE20MA = gcstAsyncOLSendCalibWBT306SaidaCurr2
    End Enum
End Module
