Option Compare Text

Module Mod_WMT305

    ''' <summary>
    ''' Status bits of gintOnLineStatus and connection types read by the WMT305 calibration screen.
    ''' </summary>
    Public Enum enumCommStatus
        IsOnline = 1
        IsWriting = 8
    End Enum

    ''' <summary>
    ''' gbytTipoConexao: below TCPComm_Client the link is serial.
    ''' </summary>
    Public Enum enumComm_Type
        TCPComm_Client = 2
    End Enum

    ''' <summary>
    ''' CommandIndex of the WMT305 calibration commands queued in gAsyncCmmdSend.
    ''' </summary>
    Public Enum enumAsyncCommand
        CmndSaveCalibWMT305 = gcstAsyncOLSendCalibWMT305Salvar
        CmndCalibCh0FrequencyWMT305 = gcstAsyncOLSendSenhaCalibWMT305
    End Enum

    '----------------------------------------------------------------------------------------------------------------------
    'Função..........: MDBFunInt_UpdateConfigWMT305
    'Parâmetros Entrada: Mnemônico e valor a atribuir
    'Retorno.........: No caso de erro, retorna 0. Sucesso, Retorna 1.
    'Descrição.......: Atualiza a variável na tabela de configuração do equipamento aberto
    '----------------------------------------------------------------------------------------------------------------------
    Public Function MDBFunInt_UpdateConfigWMT305(ByVal pstrMnemonico As String, _
                                                 ByVal psngValue As Single) As Integer
        Dim lintIdEqui As Integer = 0
        Dim lstrNomeEqui As String = ""
        Dim lqdfQuery As DAO.QueryDef
        Try
            Call Sub_GetIDandNomeEqui(lintIdEqui, lstrNomeEqui)
            lqdfQuery = gdbTrab.CreateQueryDef("", "PARAMETERS pValor Single, pMne Text ( 255 ); " & _
                                               "UPDATE [" & lstrNomeEqui & "_Config] SET Valor = pValor WHERE Mnemonico = pMne ;")
            lqdfQuery.Parameters("pValor").Value = psngValue
            lqdfQuery.Parameters("pMne").Value = pstrMnemonico
            lqdfQuery.Execute()
            MDBFunInt_UpdateConfigWMT305 = 1
        Catch Exp As Exception
            MDBFunInt_UpdateConfigWMT305 = 0
        End Try
    End Function

    '---------------------------------------------------------------------------------------------------------------------
    'Função..........: Mod_Funbool_UpdateUploadWMT305
    'Descrição.......: Atualiza os dados após upload para config (mesmo tratamento do WBT306)
    '---------------------------------------------------------------------------------------------------------------------
    Public Function Mod_Funbool_UpdateUploadWMT305(ByVal pintPontoDecimal As Integer, ByVal pstrNome As String) As Boolean
        Return Mod_WBT306.Mod_Funbool_UpdateUploadWBT306(pintPontoDecimal, pstrNome)
    End Function

    '---------------------------------------------------------------------------------------------------------------------
    'Função..........: MCM_FunBool_Download_WMT305
    'Descrição.......: Download da configuração (Escrita = -1 e Pertence = -1) pelo mesmo protocolo do WBT306
    '---------------------------------------------------------------------------------------------------------------------
    Public Function MCM_FunBool_Download_WMT305() As Boolean
        Return Mod_WBT306.MCM_FunBool_Download_WBT306()
    End Function

    '---------------------------------------------------------------------------------------------------------------------
    'Função..........: Mod_AtualizaDBCanalWMT305
    'Descrição.......: Salva os dados da tela de configuração aberta antes do download
    '---------------------------------------------------------------------------------------------------------------------
    Public Sub Mod_AtualizaDBCanalWMT305()

        Dim frmItem As Form

        For Each frmItem In My.Application.OpenForms
            If frmItem.Name = "frmWMT305_Config" Then
                If gintOnLineStatus Then
                    If Not Mod_General.MGE_CheckIsFormOpened("frmWMT305_Dwl_Up") Then
                        gblnShowfrmWMT305_Dwl_Up = True
                    Else
                        frmWMT305_Dwl_Up.Close()
                        frmWMT305_Dwl_Up.Show()
                    End If
                End If
                'salva dados de config, com a célula em edição dos grids já gravada
                frmWMT305_Config.dgViewLinDefasagem_RF1.EndEdit()
                frmWMT305_Config.dgViewAtenuacao_RF1.EndEdit()
                frmWMT305_Config.dgViewLinDefasagem_RF2.EndEdit()
                frmWMT305_Config.dgViewAtenuacao_RF2.EndEdit()
                frmWMT305_Config.FunBlnSalvarConfigDB_WMT305()
                Exit For
            End If
        Next frmItem

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    'Funções..........: funbln_GetStatus..._WMT305
    'Descrição.......: Lê os registros de status do WMT305 na tabela _Modbus do Trab.mdb
    '---------------------------------------------------------------------------------------------------------------------
    Public Function funbln_GetStatusAlarm_WMT305(ByRef pintVlrSRF As Integer, ByRef pintVlrSALAR As Integer, _
                                                 ByRef pintVlrSSINT As Integer, ByRef pintVlrSGERA As Integer) As Boolean
        Dim lsngValor(3) As Single
        If Not FunBln_GetStatusModbus(New String() {"SRF", "SALAR", "SSINT", "SGERA"}, lsngValor) Then Return False
        pintVlrSRF = lsngValor(0)
        pintVlrSALAR = lsngValor(1)
        pintVlrSSINT = lsngValor(2)
        pintVlrSGERA = lsngValor(3)
        Return True
    End Function

    Public Function funbln_GetStatusDataLogger_WMT305(ByRef pintVlrCLOG As Integer) As Boolean
        Dim lsngValor(0) As Single
        If Not FunBln_GetStatusModbus(New String() {"CLOG"}, lsngValor) Then Return False
        pintVlrCLOG = lsngValor(0)
        Return True
    End Function

    ''' <summary>
    ''' SSCO1: bit 10 habilita o simulador da retransmissão, bits 0-9 o valor em décimos.
    ''' </summary>
    Public Function funbln_GetStatusSimRet_WMT305(ByRef pintVlrSimRet As Integer) As Boolean
        Dim lsngValor(0) As Single
        If Not FunBln_GetStatusModbus(New String() {"SSCO1"}, lsngValor) Then Return False
        pintVlrSimRet = lsngValor(0)
        Return True
    End Function

    ''' <summary>
    ''' Lê o Valor de cada mnemônico; False se algum não existir na tabela _Modbus.
    ''' </summary>
    Private Function FunBln_GetStatusModbus(ByVal pstrMnemonicos() As String, ByRef psngValores() As Single) As Boolean
        Dim lintIdEqui As Integer = 0
        Dim lstrNomeEqui As String = ""
        Try
            Call Sub_GetIDandNomeEqui(lintIdEqui, lstrNomeEqui)
            For lintCont As Integer = 0 To pstrMnemonicos.Length - 1
                If Not FunBln_GetValorTabela(gdbTrab, lstrNomeEqui & "_Modbus", pstrMnemonicos(lintCont), psngValores(lintCont)) Then
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Valor do mnemônico na tabela _Config do equipamento aberto; -1 se não houver.
    ''' </summary>
    Public Function MDBFunSng_GetValorConfigWMT305(ByVal pstrMnemonico As String) As Single
        Dim lintIdEqui As Integer = 0
        Dim lstrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(lintIdEqui, lstrNomeEqui)
        Return MDBFunSng_GetValorTabelaWMT305(gdbTrab, lstrNomeEqui & "_Config", pstrMnemonico)
    End Function

    ''' <summary>
    ''' Valor do mnemônico em pstrTabela; -1 se não houver ou em caso de erro.
    ''' </summary>
    Public Function MDBFunSng_GetValorTabelaWMT305(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, _
                                                   ByVal pstrMnemonico As String) As Single
        Dim lsngValor As Single = -1
        Try
            If Not FunBln_GetValorTabela(pdbDatabase, pstrTabela, pstrMnemonico, lsngValor) Then lsngValor = -1
        Catch ex As Exception
            lsngValor = -1
        End Try
        Return lsngValor
    End Function

    ''' <summary>
    ''' Offset (endereço Modbus) do mnemônico em pstrTabela; -1 se não houver.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetWMT305(ByVal pstrTabela As String, ByVal pstrMnemonico As String) As Integer
        Dim lqdfQuery As DAO.QueryDef
        Dim lrstRecordset As DAO.Recordset
        Try
            lqdfQuery = gdbTrab.CreateQueryDef("", "PARAMETERS pMne Text ( 255 ); SELECT Offset FROM [" & pstrTabela & "] WHERE Mnemonico = pMne ;")
            lqdfQuery.Parameters("pMne").Value = pstrMnemonico
            lrstRecordset = lqdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
            MDBFunInt_GetOffsetWMT305 = -1
            If Not lrstRecordset.EOF Then
                If Not IsDBNull(lrstRecordset.Fields("Offset").Value) Then MDBFunInt_GetOffsetWMT305 = CInt(lrstRecordset.Fields("Offset").Value)
            End If
            lrstRecordset.Close()
        Catch ex As Exception
            MDBFunInt_GetOffsetWMT305 = -1
        End Try
    End Function

    ''' <summary>
    ''' Valor da linha de pstrTabela cujo Mnemonico é pstrMnemonico; False se não houver.
    ''' </summary>
    Private Function FunBln_GetValorTabela(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, _
                                           ByVal pstrMnemonico As String, ByRef psngValor As Single) As Boolean
        Dim lqdfQuery As DAO.QueryDef
        Dim lrstRecordset As DAO.Recordset
        lqdfQuery = pdbDatabase.CreateQueryDef("", "PARAMETERS pMne Text ( 255 ); SELECT Valor FROM [" & pstrTabela & "] WHERE Mnemonico = pMne ;")
        lqdfQuery.Parameters("pMne").Value = pstrMnemonico
        lrstRecordset = lqdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        FunBln_GetValorTabela = Not lrstRecordset.EOF
        If FunBln_GetValorTabela Then
            If IsDBNull(lrstRecordset.Fields("Valor").Value) Then
                psngValor = 0
            Else
                psngValor = lrstRecordset.Fields("Valor").Value
            End If
        End If
        lrstRecordset.Close()
    End Function

    ''' <summary>
    ''' Grava psngValor na linha de pstrTabela cujo Mnemonico é pstrMnemonico.
    ''' </summary>
    Private Sub Sub_SetValorTabela(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, _
                                   ByVal pstrMnemonico As String, ByVal psngValor As Single)
        Dim lqdfQuery As DAO.QueryDef
        lqdfQuery = pdbDatabase.CreateQueryDef("", "PARAMETERS pValor Single, pMne Text ( 255 ); " & _
                                               "UPDATE [" & pstrTabela & "] SET Valor = pValor WHERE Mnemonico = pMne ;")
        lqdfQuery.Parameters("pValor").Value = psngValor
        lqdfQuery.Parameters("pMne").Value = pstrMnemonico
        lqdfQuery.Execute()
    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    'Conversão de versão (frmConversorConfiguracao)
    ' V1 (EqId 36, 37): uma frequência por curva, FRE1 e FRE2.
    ' V2 (EqId 38, 39, 41, 42): frequências de defasagem e de atenuação por curva, FRE1_DEF, FRE1_ATEN, FRE2_DEF, FRE2_ATEN.
    ' O tipo de sinal de cada curva está no ALIN: bit 2 (RF1) e bit 3 (RF2), 0 = atenuação, 1 = defasagem.
    '---------------------------------------------------------------------------------------------------------------------
    Public Function Mod_Funbool_Get_FREQ1_FREQ2(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, _
                                                ByRef pintFreq1 As Integer, ByRef pintFreq2 As Integer) As Boolean
        Dim lsngFreq1 As Single = 0
        Dim lsngFreq2 As Single = 0
        Try
            Mod_Funbool_Get_FREQ1_FREQ2 = FunBln_GetValorTabela(pdbDatabase, pstrTabela, "FRE1", lsngFreq1) And _
                                          FunBln_GetValorTabela(pdbDatabase, pstrTabela, "FRE2", lsngFreq2)
            pintFreq1 = lsngFreq1
            pintFreq2 = lsngFreq2
        Catch ex As Exception
            Mod_Funbool_Get_FREQ1_FREQ2 = False
        End Try
    End Function

    ''' <summary>
    ''' pintTipoCurva1/2: 0 = atenuação, 1 = defasagem, da curva RF1 e RF2.
    ''' </summary>
    Public Function Mod_Funbool_GetTipoCurvaATENorDEF(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, _
                                                      ByRef pintTipoCurva1 As Integer, ByRef pintTipoCurva2 As Integer) As Boolean
        Dim lsngALIN As Single = 0
        Try
            Mod_Funbool_GetTipoCurvaATENorDEF = FunBln_GetValorTabela(pdbDatabase, pstrTabela, "ALIN", lsngALIN)
            pintTipoCurva1 = (CInt(lsngALIN) And &H4) \ 4
            pintTipoCurva2 = (CInt(lsngALIN) And &H8) \ 8
        Catch ex As Exception
            Mod_Funbool_GetTipoCurvaATENorDEF = False
        End Try
    End Function

    ''' <summary>
    ''' pintFreq1/2: defasagem (FRE1_DEF, FRE2_DEF); pintFreq1_C/2_C: atenuação (FRE1_ATEN, FRE2_ATEN).
    ''' </summary>
    Public Function Mod_Funbool_Get_ALL_FREQ_V2(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, _
                                                ByRef pintFreq1 As Integer, ByRef pintFreq2 As Integer, _
                                                ByRef pintFreq1_C As Integer, ByRef pintFreq2_C As Integer) As Boolean
        Dim lsngFreq(3) As Single
        Try
            Mod_Funbool_Get_ALL_FREQ_V2 = FunBln_GetValorTabela(pdbDatabase, pstrTabela, "FRE1_DEF", lsngFreq(0)) And _
                                          FunBln_GetValorTabela(pdbDatabase, pstrTabela, "FRE2_DEF", lsngFreq(1)) And _
                                          FunBln_GetValorTabela(pdbDatabase, pstrTabela, "FRE1_ATEN", lsngFreq(2)) And _
                                          FunBln_GetValorTabela(pdbDatabase, pstrTabela, "FRE2_ATEN", lsngFreq(3))
            pintFreq1 = lsngFreq(0)
            pintFreq2 = lsngFreq(1)
            pintFreq1_C = lsngFreq(2)
            pintFreq2_C = lsngFreq(3)
        Catch ex As Exception
            Mod_Funbool_Get_ALL_FREQ_V2 = False
        End Try
    End Function

    ''' <summary>
    ''' V1 para V2: a frequência de cada curva vai para a frequência do tipo de sinal em uso.
    ''' Retorno: 0 se falhou, -1 caso tiver sucesso.
    ''' </summary>
    Public Function MDBFunInt_Atualiza_FREQV2_WMT305(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, _
                                                     ByVal pintFreq1 As Integer, ByVal pintFreq2 As Integer, _
                                                     ByVal pintTipoCurva1 As Integer, ByVal pintTipoCurva2 As Integer) As Integer
        Try
            Sub_SetValorTabela(pdbDatabase, pstrTabela, IIf(pintTipoCurva1 = 1, "FRE1_DEF", "FRE1_ATEN"), pintFreq1)
            Sub_SetValorTabela(pdbDatabase, pstrTabela, IIf(pintTipoCurva2 = 1, "FRE2_DEF", "FRE2_ATEN"), pintFreq2)
            MDBFunInt_Atualiza_FREQV2_WMT305 = -1
        Catch ex As Exception
            MDBFunInt_Atualiza_FREQV2_WMT305 = 0
        End Try
    End Function

    ''' <summary>
    ''' V2 para V1: FRE1 e FRE2 recebem a frequência do tipo de sinal em uso em cada curva.
    ''' Retorno: 0 se falhou, -1 caso tiver sucesso.
    ''' </summary>
    Public Function MDBFunInt_Atualiza_FREQV1_WMT305(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, _
                                                     ByVal pintFreq1 As Integer, ByVal pintFreq2 As Integer, _
                                                     ByVal pintFreq1_C As Integer, ByVal pintFreq2_C As Integer, _
                                                     ByVal pintTipoCurva1 As Integer, ByVal pintTipoCurva2 As Integer) As Integer
        Try
            Sub_SetValorTabela(pdbDatabase, pstrTabela, "FRE1", IIf(pintTipoCurva1 = 1, pintFreq1, pintFreq1_C))
            Sub_SetValorTabela(pdbDatabase, pstrTabela, "FRE2", IIf(pintTipoCurva2 = 1, pintFreq2, pintFreq2_C))
            MDBFunInt_Atualiza_FREQV1_WMT305 = -1
        Catch ex As Exception
            MDBFunInt_Atualiza_FREQV1_WMT305 = 0
        End Try
    End Function

    '---------------------------------------------------------------------------------------------------------------------
    'Função..........: MDBFunInt_AtualizaAllConfigTable_WMT305
    'Descrição.......: Substitui a tabela de configuração do arquivo pela tabela de referência do Constante.mdb
    '                  e devolve a ela os valores do arquivo, por Mnemonico.
    'Retorno.........: 0 se falhou, -1 caso tiver sucesso.
    '---------------------------------------------------------------------------------------------------------------------
    Public Function MDBFunInt_AtualizaAllConfigTable_WMT305(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, _
                                                            ByVal pstrNomeEqui As String, ByVal pstrPath As String, _
                                                            ByVal pstrFileName As String) As Integer
        Dim lrstRecordset As DAO.Recordset
        Dim lcolValores As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Try
            lrstRecordset = pdbDatabase.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
            While Not lrstRecordset.EOF
                lcolValores(lrstRecordset.Fields("Mnemonico").Value & "") = lrstRecordset.Fields("Valor").Value
                lrstRecordset.MoveNext()
            End While
            lrstRecordset.Close()

            Call ModSub_CopiaTabela(pstrNomeEqui & "_Config", gdbConst, pdbDatabase, pstrPath, pstrFileName, pstrTabela)

            lrstRecordset = pdbDatabase.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
            While Not lrstRecordset.EOF
                If lcolValores.ContainsKey(lrstRecordset.Fields("Mnemonico").Value & "") Then
                    lrstRecordset.Edit()
                    lrstRecordset.Fields("Valor").Value = lcolValores(lrstRecordset.Fields("Mnemonico").Value & "")
                    lrstRecordset.Update()
                End If
                lrstRecordset.MoveNext()
            End While
            lrstRecordset.Close()
            MDBFunInt_AtualizaAllConfigTable_WMT305 = -1
        Catch ex As Exception
            MDBFunInt_AtualizaAllConfigTable_WMT305 = 0
        End Try
    End Function

End Module
