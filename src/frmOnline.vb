Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Scan form. It searches a range of bus addresses with command 11h, lists each Wirebus device
''' found and the count per type. It then hands the selected row to upload, download or
''' communication-parameter editing through gArrayScan and gtypCmdLook.
''' </summary>
Public Class frmOnline


#Region "Variaveis Gerais"
    ''' <summary>
    ''' Set by Parar, then read and cleared by the scan loop.
    ''' </summary>
    Private fblnStopScan As Boolean = False
    Private fbytIDInicial As Byte = 1
    Private fbytIDFinal As Byte = 1
    ''' <summary>
    ''' Status byte of the device being read, 0 when its reply carries none.
    ''' </summary>
    Private fintStatus As Integer = 0
#End Region ' Variaveis Gerais

#Region "Relacionadas a Eventos e Funções associados ao Form"
    Private Sub frmOnline_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub frmOnline_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub
    Private Sub frmLook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
#End Region ' Relacionadas a Eventos e Funções associados ao Form

#Region "Relacionadas a controles (BOTOES, TEXTBOXES, ETC) do Form"

    Private Sub gbIDs_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbIDs.Enter

    End Sub

    ' *************************************************************************
    '   Nome:
    '       cmdSair_Click
    '
    '   Objetivo:
    '       Trata o evento onde o usuário clica no botão SAIR
    '
    '   Parametros:
    '       sender: Referência ao objeto chamador
    '                (Argumento We)
    '       e:      E um objeto que contem as informações de eventos
    '                (Argumento De)
    '
    '   Retorno:
    '       Nenhum
    '
    ' *************************************************************************
    Private Sub cmdSair_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdSair.Click
        ' Close does not end this handler, so the status resets below still run.
        Me.Close() 'fecha o Form frmOnline

        'desabilita o botão que coloca o aplicativo ONLINE
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, _
                                            False, frmMain._tbToolBar_Online, Nothing, Nothing, False)

        Mod_Comm.gblnIsCyclic = False        'Flag para indicar que o programa nao está em polling cíclico
        Mod_Comm.gblnStopCyclicRead = False  'Flag auxiliar p/segurar a leitura cíclica	
        Mod_Comm.gintOnLineStatus = 0        'flag para indicar que o programa está on-line
        frmMain.sbarLbl_Rx.Visible = False		 'Desabilita a label que mostra que o programa está onLine
        frmMain.sbarLbl_Tx.Visible = False
        frmMain.stBarLblOnOff.Text = "Offline"
        MCO_FunBool_AbrirConexao(False, False)
        gblnIsCommPolling.IsCommPoll = False
    End Sub


    ''' <summary>
    ''' CheckedChanged also fires for the button that loses its check, so switching options runs
    ''' SubSetPrmComm twice. The result depends only on optPadrao.Checked.
    ''' </summary>
    Private Sub optPadrao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPadrao.CheckedChanged
        SubSetPrmComm()
    End Sub

    ''' <summary>
    ''' Switching mode resets every address box to 1. Leaving Endereço does not touch fbytIDInicial
    ''' and fbytIDFinal, because Procurar sets them before each scan.
    ''' </summary>
    Private Sub optEndereco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEndereco.CheckedChanged
        If optEndereco.Checked = True Then
            nUpDownStartID.Enabled = False
            nUpDownEndID.Enabled = False
            nUpDownEndereco.Enabled = True
            nUpDownEndereco.Value = 1
            nUpDownStartID.Value = 1
            nUpDownEndID.Value = 1
            fbytIDInicial = 1
            fbytIDFinal = 1
        Else
            nUpDownStartID.Enabled = True
            nUpDownEndID.Enabled = True
            nUpDownStartID.Value = 1
            nUpDownEndID.Value = 1
            nUpDownEndereco.Enabled = False
        End If
    End Sub


    Private Sub optPadrao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPadrao.Click

    End Sub
#End Region ' Relacionadas a controles (BOTOES, TEXTBOXES, ETC) do Form

#Region "Relacionadas a procurar/adicionar/identificar equipamentos"

    ' *************************************************************************
    '   Nome:
    '       cmdProcurar_Click
    '
    '   Objetivo:
    '       Trata o evento onde o usuário clica no botão PROCURAR
    '
    '   Parametros:
    '       sender: Referência ao objeto chamador
    '                (Argumento We)
    '       e:      E um objeto que contem as informações de eventos
    '                (Argumento De)
    '
    '   Retorno:
    '       Nenhum
    '
    ' *************************************************************************
    Sub cmdProcurar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProcurar.Click
        Dim bytIndexArgu As Integer = 0              'utilizada nas leituras com struct byte
        Dim blnError As Boolean = False
        Dim intStatus As Integer = 0
        Dim strEnvBuff As String = String.Empty
        Dim strRecBuff As String = String.Empty
        Dim strErrorDescrp As String = String.Empty
        Dim intCount As Integer
        Dim intNumPortaCom As Integer
        Dim arrintQuantity() As Integer
        Dim dbrec As DAO.Recordset
        Dim strSQL As String

        fblnStopScan = False
        cmdParar.Enabled = True 'habilita o botão PARAR
        cmdUpl.Enabled = False
        cmdProcurar.Enabled = False 'desabilita o botão PROCURAR
        cmdCommPrm.Enabled = False


        cmdDwl.Enabled = False
        cmdSair.Enabled = False

        Try

            gblnComeFromFindId = False
            ' No scan is started while communication polling is active.
            If gblnIsCommPolling.IsCommPoll = True Then
                MsgBox(GetStrings(CInt(96 + gintLanguage)), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Sub_HabilitaBotoesFimProcura()
                Exit Sub
            End If

            Me.lblInformation.Text = ""
            gblnStopLooking = False


            ' Connection types below 2 are serial links opened with the port settings, and type 2
            ' opens the network connection. Any other value opens nothing here.
            If gbytTipoConexao < 2 Then 'conexão RS485 ou RS232

                '----- Pega configuração da porta com.
                gstrParidade = Me.cmbParity.SelectedItem.ToString()

                ' Any parity other than EVEN or ODD, NONE included, opens the port as N,8,1. The
                ' comparison ignores case.
                If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
                    gstrConfigPorta = "E,8,1"
                ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
                    gstrConfigPorta = "O,8,1"
                Else
                    gstrConfigPorta = "N,8,1"
                End If

                ' The port list holds Com1 to Com30 in order, so index 0 is port 1.
                intNumPortaCom = Me.cmbPort.SelectedIndex + 1
                gstrNumPortaCom = CStr(intNumPortaCom)
                gstrBaudRate = Me.cmbBaudRate.SelectedItem.ToString()

                'checa se a porta de comunicação pode ser utilizada
                blnError = False
                strErrorDescrp = Nothing
                Call MCO_SubChecaPortaCom(blnError, strErrorDescrp)
                If blnError Then
                    MsgBox(strErrorDescrp, MsgBoxStyle.Critical, gcstPrgExcp)
                    Sub_HabilitaBotoesFimProcura()
                    Exit Sub
                End If


                'Caso não tenha erro na escolha da porta e configuração, abre a porta para comunicação
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

                'Verifica se houve erro no momento de abertura da porta com
                If gblnErrorPortNumber Then
                    Sub_HabilitaBotoesFimProcura()
                    Exit Sub
                End If

            ElseIf gbytTipoConexao = 2 Then

                If Not MCO_FunBool_AbrirConexao(True, True) Then 'Abre conexão WIFI ou Ethernet
                    cmdParar.Enabled = False
                    cmdSair.Enabled = True
                    cmdProcurar.Enabled = True 'Habilita botão PROCURAR
                    dgViewScan.Rows.Clear()
                    Exit Sub
                End If

            End If

            ' The grids are cleared only after the port or connection has opened. The serial
            ' failure exits above therefore keep the previous scan's rows, and their row-count
            ' checks rely on that to re-enable Upload, Com Prm and Download.
            Application.UseWaitCursor = True
            dgViewScan.Rows.Clear() 'limpa grid de visualização
            dgTotalEquip.Rows.Clear()

            'limpa o buffer de envio
            strEnvBuff = Nothing

            ' The controls are limited to 1 to 255, so CByte cannot overflow. Single-address mode
            ' scans one address, with start and end both taken from the Endereço value.
            If Me.optEndereco.Checked = True Then
                fbytIDInicial = CByte(Me.nUpDownEndereco.Value)
                fbytIDFinal = CByte(Me.nUpDownEndereco.Value)
            Else
                ' A reversed range is swapped and written back to the controls, so start 10 with
                ' end 3 scans 3 to 10 and the boxes show that range.
                If Me.nUpDownStartID.Value > Me.nUpDownEndID.Value Then
                    intCount = CInt(nUpDownEndID.Value)
                    nUpDownEndID.Value = nUpDownStartID.Value
                    nUpDownStartID.Value = intCount
                End If
                fbytIDInicial = CByte(Me.nUpDownStartID.Value)
                fbytIDFinal = CByte(Me.nUpDownEndID.Value)
            End If

            frmMain.sbarLbl_Rx.Visible = True
            frmMain.sbarLbl_Tx.Visible = True
            Dim dtTickCountIni As Date = DateTime.Now

            ' ReDim(50) gives 51 slots, 0 to 50, indexed by device ID.
            ReDim arrintQuantity(50)
            For intCount = 0 To arrintQuantity.Length - 1
                arrintQuantity(intCount) = 0
            Next

            ' Every address from start to end is queried in turn; with equal bounds there is one
            ' pass.
            For intindice As Integer = CInt(fbytIDInicial) To CInt(fbytIDFinal)
                Me.lblInformation.Text = GetStrings(CInt(413 + gintLanguage)) + " " + GetStrings(CInt(414 + gintLanguage)) + " " + CStr(intindice)
                'Call utilizada para comparação das leituras realizadas na comunicação ETHERNET
                gblnComeFromFindId = True

                Me.Refresh()
                ' This is the request frame for one address: the address byte followed by command
                ' byte 17, the 11h command named in the log lines. Address 5 sends Chr(5) +
                ' Chr(17).
                strEnvBuff = CStr(Chr(intindice)) + Chr(17)

                'Procura o equipamento
                ' órgão, leitura, envio de dados, recebimento de dados, sem alteração de tela, nao desvia, nao grava dados de demanda
                For bytIndexArgu = 1 To 1
                    ' This loop runs once per address. Every Exit For below leaves only this loop,
                    ' so a CRC error, a reply that is not from a Wirebus device or a second byte
                    ' of 145 skips the address and the scan goes on with the next one. Only a
                    ' failed exchange or Parar ends the whole scan.
                    strRecBuff = Nothing
                    ' A failed exchange ends the whole scan, not just this address. Buttons are
                    ' restored from the rows already in the grid, and the totals grid stays as
                    ' cleared at the start.
                    If Not MCO_FunboolEnvRecDado(CByte(bytIndexArgu), strEnvBuff, strRecBuff, 600, False, 500) Then
                        'houve erro, saindo
                        MsgBox(GetStrings(CInt(102 + gintLanguage)), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetStrings(CInt(103 + gintLanguage)))
                        Call Mod_SubRegistraLogError("Erro Comando 11h! " + DebugBin(strRecBuff))
                        Sub_HabilitaBotoesFimProcura()
                        Me.lblInformation.Text = GetStrings(CInt(289 + gintLanguage))
                        frmMain.sbarLbl_Rx.Visible = False
                        frmMain.sbarLbl_Tx.Visible = False
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If

                    If gbytTipoConexao < 2 Then 'caso em que a conexão é RS232/485
                        ' Only serial scans pump messages at this point, and this is where a Parar
                        ' click gets processed so the check below can see fblnStopScan.
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    ' The stop is checked after the exchange for the current address, so that
                    ' address has already been queried but its reply is dropped. Before leaving,
                    ' the totals grid is rebuilt from the counts gathered so far.
                    If fblnStopScan Then
                        fblnStopScan = False
                        MsgBox(GetStrings(CInt(168 + gintLanguage)), MsgBoxStyle.OkOnly + MsgBoxStyle.Information, GetStrings(CInt(103 + gintLanguage)))

                        If dgViewScan.Rows.Count > 0 Then 'Habilita botões se foram selecionados
                            cmdUpl.Enabled = True
                            cmdCommPrm.Enabled = True
                            If gobjFileStatus.FileOpened Then
                                cmdDwl.Enabled = True    'Habilita botão DOWNLOAD se um modelo foi selecionado
                            End If
                        End If
                        cmdParar.Enabled = False
                        cmdSair.Enabled = True
                        cmdProcurar.Enabled = True
                        Me.lblInformation.Text = GetStrings(CInt(290 + gintLanguage))
                        Application.UseWaitCursor = False 'Fim do ciclo de espera
                        frmMain.sbarLbl_Rx.Visible = False
                        frmMain.sbarLbl_Tx.Visible = False
                        dgTotalEquip.Rows.Clear()
                        For intCount = 0 To arrintQuantity.Length - 1
                            If arrintQuantity(intCount) <> 0 Then
                                strSQL = "SELECT * FROM Equipamento WHERE Id = " + CStr(intCount) + " ;"
                                dbrec = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If Not dbrec.EOF Then
                                    Dim Row1 As String() = New String() {dbrec.Fields("Nome").Value.ToString + "/V" + dbrec.Fields("Versao").Value.ToString, CStr(arrintQuantity(intCount))}
                                    dgTotalEquip.Rows.Add(Row1)
                                    dgTotalEquip.Refresh()
                                End If
                                dbrec.Close()
                            End If
                        Next

                        Exit Sub
                    Else
                        'Recebendo dados': Comando 11h. válido (Igual ao enviado, exato bit a bit.)
                        Call Mod_SubRegistraLogError("Comando 11h Ok! Pos: 01. " + DebugBin(strRecBuff))

                        Call MCO_Sub_GeraCRC_TCP_Com(strRecBuff)
                        ' A reply of two characters or fewer is passed over with no row and no
                        ' message.
                        If Len(strRecBuff) > 2 Then
                            'verificação do CRC. Caso nao seja válido caixa de mensagem e saída do loop
                            If Not MCO_funbool_ComparaCRC(strRecBuff) Then
                                Call Mod_SubRegistraLogError("Erro de CRC Comando 11h!")
                                MsgBox("Erro CRC comando 11h!", MsgBoxStyle.Critical)
                                Exit For
                            End If
                            'Caso não seja um equipamento Wirebus sair do loop
                            If Asc(Mid(strRecBuff, 2, 1)) = 145 Then
                                Exit For
                            End If

                            Dim Configswitch As Integer = 0
                            Dim NuId As Integer = 0
                            Dim strNomeEquip As String = ""
                            Dim nuVersao As Integer = 0
                            Dim nuRev As Integer = 0
                            Dim NuSubRev As Integer = 0
                            Dim strVersaoFirm As String = ""
                            Dim intSerialNumber1 As Integer = 0
                            Dim strSetorCarac1 As String = ""
                            Dim strSetorCarac2 As String = ""
                            Dim blnErrorComd51 As Boolean = False
                            fintStatus = 0

                            'verifica se é um equipamento Wirebus
                            Dim AsciiInteger As Integer = Asc(Mid(strRecBuff, 4, 1))
                            ' Reply layout as read below, by 1-based position: 3 is the byte
                            ' count, 4 is the flag tested here, 5 is the switch setting and 6 to 7
                            ' the device ID. 8 is the version, 9 the revision and 10 to 11 the
                            ' serial number. 12 is the sub-revision and 13 the status, where the
                            ' ID uses them. Two-byte values are high byte first.
                            Select Case AsciiInteger
                                Case 222 'Flag ACK
                                    Dim intBytesCount As Integer = Asc(Mid(strRecBuff, 3, 1))
                                    ' Under the 222 flag, a byte count below 8 records nothing and
                                    ' shows no message, and the address is simply skipped.
                                    If intBytesCount >= 8 Then
                                        Configswitch = Asc(Mid(strRecBuff, 5, 1))
                                        ' For example, bytes 0 and 12 give ID 12, and bytes 1 and
                                        ' 4 give ID 260.
                                        NuId = Asc(Mid(strRecBuff, 6, 1)) * 256 + Asc(Mid(strRecBuff, 7, 1))
                                        nuVersao = Asc(Mid(strRecBuff, 8, 1))
                                        nuRev = Asc(Mid(strRecBuff, 9, 1))
                                        'Aqui o software verifica se o equipamento é uma UI101 com versão 1.3
                                        'pois este equipamento tem apenas 3 bytes no comando 11, enquanto os 
                                        'perisféricos que não possuem memória de massa, possuem apenas 2 bytes.
                                        If (NuId = 1) Or (NuId = 4) Or (NuId = 5) Or (NuId = 6) Then
                                            ' -1 marks that no sub-revision is read, so the
                                            ' version string keeps two parts. ID 4 reads one from
                                            ' version 3 with revision 1 on, and the other IDs from
                                            ' version 2 with revision 1. Each part is tested on
                                            ' its own, so version 3 with revision 0 reads no
                                            ' sub-revision.
                                            NuSubRev = -1
                                            If NuId = 4 Then
                                                'Verifica se o equipamento é um WMP511
                                                If nuVersao >= 3 And nuRev >= 1 Then
                                                    NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                                End If
                                            Else
                                                If nuVersao >= 2 And nuRev >= 1 Then
                                                    NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                                End If
                                            End If
                                            ' Each part is padded to two digits and joined by
                                            ' dots. Version 2, revision 1 and sub-revision 5 give
                                            ' 02.01.05, while version 12 and revision 3 with no
                                            ' sub-revision give 12.03. A part of 100 or more keeps
                                            ' all three digits.
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If Not NuSubRev = -1 Then
                                                If NuSubRev < 10 Then
                                                    strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                                Else
                                                    strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                                End If
                                            End If

                                        ElseIf (NuId = 2) Or (26 = NuId) Then
                                            ' IDs 2 and 26 always read a sub-revision from byte
                                            ' 12.
                                            NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If NuSubRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                            End If
                                            ' For this ID the status comes from byte 13. The
                                            ' branches for IDs 1, 4, 5, 6, 10 and 12 to 15 do not
                                            ' set fintStatus, so their rows carry 0.
                                            fintStatus = Asc(Mid(strRecBuff, 13, 1))

                                        ElseIf NuId = 11 Then
                                            NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If NuSubRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                            End If
                                            fintStatus = Asc(Mid(strRecBuff, 13, 1))
                                        ElseIf NuId = 12 Or NuId = 13 Or NuId = 14 Or NuId = 15 Or NuId = 10 Then
                                            NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If NuSubRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                            End If

                                        ElseIf NuId = 19 Or NuId = 34 Or NuId = 36 Or NuId = 37 Or NuId = 38 Or NuId = 39 Or NuId = 41 Or NuId = 42 Then
                                            NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If NuSubRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                            End If
                                            fintStatus = Asc(Mid(strRecBuff, 13, 1))

                                        ElseIf NuId = 22 Or NuId = 40 Then
                                            NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If NuSubRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                            End If
                                            fintStatus = Asc(Mid(strRecBuff, 13, 1))

                                        ElseIf NuId = 24 Or NuId = 25 Then
                                            NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If NuSubRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                            End If
                                            fintStatus = Asc(Mid(strRecBuff, 13, 1))

                                        ElseIf NuId = 27 Then
                                            NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If NuSubRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                            End If
                                            fintStatus = Asc(Mid(strRecBuff, 13, 1))
                                        ElseIf NuId = 30 Then
                                            NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If NuSubRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                            End If
                                            fintStatus = Asc(Mid(strRecBuff, 13, 1))

                                        ElseIf NuId = 31 Then
                                            NuSubRev = Asc(Mid(strRecBuff, 12, 1))
                                            If nuVersao < 10 Then
                                                strVersaoFirm = "0" + nuVersao.ToString()
                                            Else
                                                strVersaoFirm = nuVersao.ToString()
                                            End If
                                            If nuRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + nuRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + nuRev.ToString()
                                            End If
                                            If NuSubRev < 10 Then
                                                strVersaoFirm = strVersaoFirm + ".0" + NuSubRev.ToString()
                                            Else
                                                strVersaoFirm = strVersaoFirm + "." + NuSubRev.ToString()
                                            End If
                                            fintStatus = Asc(Mid(strRecBuff, 13, 1))
                                        Else
                                            ' IDs outside the branches above end here with no row,
                                            ' no count and no message for this address.
                                            Exit Select
                                        End If

                                        '----------------------------------------------------------
                                        '             Grava dados do equipamento identificado no grid
                                        '----------------------------------------------------------

                                        strSQL = "SELECT * FROM Equipamento WHERE Id = " + CStr(NuId) + " ;"
                                        ' The display name is Nome and Versao joined as
                                        ' Nome/V<Versao>, so Nome X with Versao 2 gives X/V2.
                                        ' Upload, download and Com Prm split this back on the
                                        ' slash and read one character after the V, so the two
                                        ' formats must stay in step. If the table has no row for
                                        ' this ID, the name stays empty.
                                        dbrec = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                        If Not dbrec.EOF Then 'pega Nome do equipamento

                                            strNomeEquip = dbrec.Fields("Nome").Value.ToString + "/V" + dbrec.Fields("Versao").Value.ToString
                                        End If
                                        dbrec.Close()

                                        ' Only IDs named in the branches above reach this line,
                                        ' the largest being 42, so the index stays inside the 51
                                        ' slots from ReDim arrintQuantity(50). An ID above 50
                                        ' added to those branches needs the array enlarged. The
                                        ' count is taken before the 51h read, so a device whose
                                        ' 51h read fails is still counted in the totals grid but
                                        ' gets no row in the scan grid.
                                        arrintQuantity(NuId) += 1
                                        ' The serial number comes from bytes 10 and 11, high byte
                                        ' first, so 1 and 44 give 300.
                                        intSerialNumber1 = Asc(Mid(strRecBuff, 10, 1)) * 256 + Asc(Mid(strRecBuff, 11, 1))
                                        'recebendo dados': Comando 51h. Sub esta nao retorna logo se byte inicial, byte final é ok.

                                        Call Mod_SubRegistraLogError("Comando 11h Ok! Pos: 02")
                                        ' This read fills the Configuration and Data/Hora cells
                                        ' for this address from the 51h reply. The flag passed
                                        ' last is always 222 here.
                                        SubReadComd51(intindice, strSetorCarac1, strSetorCarac2, NuId, blnErrorComd51, strVersaoFirm, CShort(AsciiInteger))
                                        If blnErrorComd51 = True Then
                                            Call Mod_SubRegistraLogError("Erro comando 51h")
                                            Exit Select
                                        End If
                                        Call Mod_SubRegistraLogError("Comando 51h Ok!")
                                        ' Cell order must match the column order ID, TipoEquip,
                                        ' Fabricante, FirmwareVersion, NumSerie, Configuration,
                                        ' DataHora, Status. The upload, download and Com Prm
                                        ' handlers read the cells by index 0 to 7. Status is a
                                        ' hidden column but it still feeds gtypCmdLook.intStatus.
                                        Dim row As String() = New String() {intindice.ToString(), strNomeEquip, "Wirebus", strVersaoFirm, intSerialNumber1.ToString(), strSetorCarac1, strSetorCarac2, CStr(fintStatus)}
                                        dgViewScan.Rows.Add(row) 'Adiciona equipamento identificado no grid
                                        ' Scrolls to and selects the newest row. The handlers act
                                        ' on CurrentRow, so the last device found is the one used
                                        ' unless the user picks another.
                                        dgViewScan.FirstDisplayedScrollingRowIndex = dgViewScan.Rows.Count - 1
                                        dgViewScan.Rows(dgViewScan.Rows.Count - 1).Selected = True 'seleciona a última linha aceita do grid
                                        dgViewScan.Rows(dgViewScan.Rows.Count - 1).Cells(1).Selected = True
                                        dgViewScan.Refresh()
                                        Exit Select

                                    End If
                                ' Any flag other than 222 shows a message and skips this address,
                                ' and the scan continues with the next one.
                                Case Else
                                    ' Não é um equipamento Wirebus
                                    MsgBox("Não é um equipamento Wirebus!", MsgBoxStyle.Critical)
                                    Exit For
                            End Select

                        End If

                    End If
                Next bytIndexArgu
            Next intindice

            ' Success is judged by the grid having rows. The grid was cleared at the start of this
            ' scan, so only devices found now count.
            If dgViewScan.Rows.Count > 0 Then
                dgTotalEquip.Rows.Clear()
                For intCount = 0 To arrintQuantity.Length - 1
                    If arrintQuantity(intCount) <> 0 Then
                        strSQL = "SELECT * FROM Equipamento WHERE Id = " + CStr(intCount) + " ;"
                        dbrec = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                        If Not dbrec.EOF Then
                            Dim Row1 As String() = New String() {dbrec.Fields("Nome").Value.ToString + "/V" + dbrec.Fields("Versao").Value.ToString, CStr(arrintQuantity(intCount))}
                            dgTotalEquip.Rows.Add(Row1)
                            dgTotalEquip.Refresh()
                        End If
                        dbrec.Close()
                    End If
                Next

                cmdUpl.Enabled = True
                cmdCommPrm.Enabled = True
                If gobjFileStatus.FileOpened Then cmdDwl.Enabled = True
                cmdParar.Enabled = False
                cmdSair.Enabled = True
                cmdProcurar.Enabled = True
                System.Windows.Forms.Application.UseWaitCursor = False 'Fim do ciclo de espera
                ' Hours are dropped from the elapsed time. 1 minute 5 seconds shows 65 s, while a
                ' scan lasting 1 hour 2 seconds shows 2 s.
                Dim dtTimeInterv As TimeSpan = DateTime.Now - dtTickCountIni

                lblInformation.Text = GetStrings(CInt(415 + gintLanguage)) + " " + GetStrings(CInt(416 + gintLanguage)) + " " + CStr(dtTimeInterv.Minutes * 60 + dtTimeInterv.Seconds) + " s"
                frmMain.stBarLblOnOff.Text = "Offline"
                frmMain.sbarLbl_Rx.Visible = False
                frmMain.sbarLbl_Tx.Visible = False
            Else
                MsgBox(GetStrings(CInt(292 + gintLanguage)), MsgBoxStyle.Critical) 'Nenhum equipamento encontrado!
                Call Mod_SubRegistraLogError("Falha de comunicação!")
                Application.UseWaitCursor = False 'Fim do ciclo de espera
                cmdParar.Enabled = False
                cmdSair.Enabled = True
                cmdProcurar.Enabled = True 'Habilita botão PROCURAR
                lblInformation.Text = GetStrings(CInt(289 + gintLanguage))
                frmMain.sbarLbl_Rx.Visible = False
                frmMain.sbarLbl_Tx.Visible = False
            End If
            Application.UseWaitCursor = False 'Fim do ciclo de espera

        Catch ex As Exception
            ' Any exception lands here and is reported as a communication failure, including one
            ' caused by an empty port, baud or parity choice. The buttons are then restored.
            Call Mod_SubRegistraLogError("Try Catch - Procurar " + ex.Message)
            MsgBox("Falha na comunicação! " + ex.Message)
            Application.UseWaitCursor = False 'Fim do ciclo de espera

            If dgViewScan.Rows.Count > 0 Then 'Habilita botões se foram selecionados
                cmdUpl.Enabled = True
                cmdCommPrm.Enabled = True
                If gobjFileStatus.FileOpened Then
                    cmdDwl.Enabled = True    'Habilita botão DOWNLOAD se um modelo foi selecionado
                End If
            End If
            cmdParar.Enabled = False
            cmdSair.Enabled = True
            cmdProcurar.Enabled = True
            lblInformation.Text = GetStrings(CInt(289 + gintLanguage))
            frmMain.sbarLbl_Rx.Visible = False
            frmMain.sbarLbl_Tx.Visible = False
        End Try
    End Sub


    ' *************************************************************************
    '   Nome:
    '       cmdParar_Click
    '
    '   Objetivo:
    '       Trata o evento onde o usuário clica no botão PARAR
    '
    '   Parametros:
    '       sender: Referência ao objeto chamador
    '                (Argumento We)
    '       e:      E um objeto que contem as informações de eventos
    '                (Argumento De)
    '
    '   Retorno:
    '       Nenhum
    '
    ' *************************************************************************
    Private Sub cmdParar_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdParar.Click
        ' Only flags are set here. The scan loop sees fblnStopScan once the exchange in progress
        ' completes, and clears it again.
        fblnStopScan = True 'seta flag STOP
        gblnStopLooking = True
    End Sub
    ' *************************************************************************
    '   Nome:
    '       cmdUpl_Click
    '
    '   Objetivo:
    '       Trata o evento onde o usuário clica no botão UPLOAD
    '
    '   Parametros:
    '       sender: Referência ao objeto chamador
    '                (Argumento We)
    '       e:      E um objeto que contem as informações de eventos
    '                (Argumento De)
    '
    '   Retorno:
    '       Nenhum
    '
    ' *************************************************************************
    Private Sub cmdUpl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpl.Click
        Dim intIndex As Integer = 0
        Dim intIdentify As Integer = 0
        Dim strEquipName As String = ""
        Dim inthightLight As Integer = CInt(dgViewScan.CurrentRow.Index)
        ' gArrayScan gets one slot more than the row has cells. The extra last slot marks the
        ' operation: 1 for upload and Com Prm, 3 for download.
        ReDim gArrayScan(dgViewScan.CurrentRow.Cells.Count)
        'Muda cursor e faz espera para iniciar o UPLOAD

        System.Windows.Forms.Application.UseWaitCursor = True

        For intIndex = 0 To dgViewScan.CurrentRow.Cells.Count - 1
            System.Windows.Forms.Application.DoEvents()
            'coloca todos os dados do grid de List Of Equipament no array de equipamentos encontrados durante0 o SCAN
            gArrayScan(intIndex) = dgViewScan.CurrentRow.Cells(intIndex).Value.ToString()
        Next intIndex

        'Carrega estrutura utilizada no UPLOAD com o equipamento a ser enviado
        gtypCmdLook.intID = CInt(gArrayScan(0))                'identifica equipamento
        gtypCmdLook.strTipoEquipamento = gArrayScan(1)         'usado para identificar o valor escolhido na combo TIPO DE EQUIPAMENTO
        gtypCmdLook.strWirebus = gArrayScan(2)         'usado para identificar o valor escolhido na combo TIPO DE EQUIPAMENTO
        gtypCmdLook.strFirmwareVersion = gArrayScan(3)     'usado para identificar o valor escolhido na combo VERSÃO
        gtypCmdLook.intSerialNumber = CInt(gArrayScan(4))      'usado para identificar a serie do equipamento  
        gtypCmdLook.strConfiguration = gArrayScan(5)   'armazena ultima configuração do dispositivo  
        gtypCmdLook.strDataHora = gArrayScan(6)      'armazena ultimo horario /data do  dispositivo
        gtypCmdLook.intStatus = CInt(gArrayScan(7))      'status = 1 = Configurações de falha
        ' Splitting X/V2 on the slash gives V2 as the last part, and the one character after the
        ' V, 2, is taken as the version. Only one character is read, so V12 gives 1. A name
        ' without a slash uses the whole name, and an empty name cell makes Substring throw.
        Dim arrAuxName() As String = gArrayScan(1).Split("/"c)
        Dim strAuxVersao As String = arrAuxName(arrAuxName.GetUpperBound(0))
        'Retirar o V da versao do Equip
        strAuxVersao = strAuxVersao.Substring(1, 1)
        'Transforma a versao em Short
        Dim strNumVersao As Short = CShort(strAuxVersao)
        Dim IntIdEquip As Integer = MDB_FunIntGetIDDevice(arrAuxName(0), strNumVersao)
        gtypCmdLook.intTipoEquipamento = IntIdEquip

        gblnStopLooking = False 'Flag que indica se o usuario clicou em STOP

        gArrayScan(dgViewScan.CurrentRow.Cells.Count) = 1

        'Decide se deve carregar configuração default Ou executar uma varredura de configuração:
        '       1)  Varredura de Configuração - Não carrega configuração Default, equipamento responde a comando

        gbytID = CInt(gArrayScan(0))

        frmMain.stBarLblStatusIDEquip.Text = GetStrings(CInt(68 + gintLanguage)) + " " + CStr(gbytID)

        'Se existe alguma configuração aberta não inicia UPLOAD
        Dim blnTemConfigAberta As Boolean = False
        ' When a configuration is already open, the upload stops here and only the wait cursor is
        ' reset.
        Call Sub_VerificarSeConfigAberta(blnTemConfigAberta)
        If blnTemConfigAberta Then
            Application.UseWaitCursor = False 'Fim do ciclo de espera
        Else
            '  Iniciando Coleta
            ' Memória de Configuração
            frmMain.sbarLbl_Rx.Visible = True
            frmMain.sbarLbl_Tx.Visible = True
            Sub_IniciaNovaConfiguracao()

            frmMain.Text = "Garravel" + " [" + gstrEquip + "]"

            ' The default flag survives only for address 1 at 19200 baud with no parity, the same
            ' values optPadrao sets. This line can only clear the flag, never set it.
            If gbytID <> 1 Or Not gstrBaudRate = "19200" Or StrComp(gstrParidade, "None", CompareMethod.Text) <> 0 Then
                gblnAjustePadrao = False
            End If

            gblnUploading = True    'Flag indica que está fazendo UPLOAD
            'Checa Identificação e Partida a Frio

            Dim Selecionado As String = gArrayScan(gArrayScan.Length - 1)
            ' The last slot is the marker written above as 1, and the upload runs only when it
            ' reads 1 or 5.
            If Selecionado = CStr(1) OrElse Selecionado = CStr(5) Then

                ' The scan form is hidden before the upload and shown again only on the discard
                ' path.
                Me.Visible = False
                Application.DoEvents()
                frmMain.Visible = True 'Torna o MDI visível

                Application.DoEvents()
                ' A False result takes the branch below that opens the editor and goes on-line.
                ' True takes the branch that discards the uploaded data.
                Dim blnUpload As Boolean = MCO_FunBoolUpload() 'e feita toda a Configuração e tambem as Leituras do UPLOAD 
                Call Sub_GetIDandNomeEqui(intIdentify, strEquipName)

                If Not blnUpload Then
                    'Processo ok!!
                    gblnUpload = True       'Flag indica que fez UPLOAD ok! (Usado para evitar que a rotina frmMain_DragEnter faça chamada de sub_OpenConfiguration)
                    'Disable Form
                    frmMain.Enabled = True
                    For Each objFilho As Form In frmMain.MdiChildren : objFilho.Enabled = True : Next 'Mono leaves them disabled when the dialog ends by Hide
                    Me.Hide()
                    Application.DoEvents()
                    gobjFileStatus.FileOpened = True          'Sempre zero neste ponto! pois estamos em fase de configuração
                    gobjFileStatus.FileSaved = False          'será habilitado em CmdFileSave_Click após usuário nomear o arquivo ou este ser fornecido por DragAndDrop
                    gobjFileStatus.Modified = False           'desmarca flag modificado (pois uma nova configuração acabou de ser aberta)  
                    frmMain.Sub_IndicarMudanca(True)

                    'Inicinado configuração operando on-line
                    Call frmMain.Sub_GoOnline()
                    ' Bit 0 of gintOnLineStatus marks on-line, and Or keeps the other bits.
                    gintOnLineStatus = gintOnLineStatus Or 1

                    'UPLOAD ok! 
                    Select Case intIdentify
                        Case 1, 5, 6  '   'Abre Container do configurador Local do WUI211
                            Call Mod_Sub_AtualizarArrayConfigAlarm()
                            ' A screen still open (Mono closes no form while this dialog is up) opens again on the values read.
                            If MGE_CheckIsFormOpened("frmConfigWUI211") Then frmConfigWUI211.Close()
                            frmConfigWUI211.Show()
                        Case 2
                            frmWUC711Explorer.Show()

                        Case 3

                        Case 4
                            frmWMP511.Close()
                            frmWMP511.Show()

                        Case 11 '1702
                            frmWMB101_Explorer.Show()
                        Case 12, 13, 14, 15 'Equipamento WUC401  '1802
                            frmWUC401_Explorer.Show()
                        Case 19, 34 'Equipamento WBT306 ' 1902
                            frmWBT306_Explorer.Show()
                        Case 22, 40   ' Identifica equipamento WUI101ou WUI101-2
                            frmWUI101_Explorer.Show()

                        Case 24, 25   ' Identifica equipamento WUC211
                            frmWUC211_Explorer.Show()

                        Case 27   ' Identifica equipamento WUI301     2102
                            frmWUI301_Explorer.Show()
                        Case 26 'idd 2101
                            frmWUC712Explorer.Show()
                        Case 30
                            frmWCC201_Explorer.Show()
                        Case 31
                            frmWTC211_Explorer.Show()
                        Case 36, 37, 38, 39, 41, 42 'WMT305
                            frmWMT305_Explorer.Show()
                    End Select
                    'Alterna disponibilidade dos menus toobar
                    Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                    gblnUpload = False          'Flag indica que terminou fase de UPLOAD
                Else
                    gblnUploading = False
                    ' IDs 1, 5 and 6 keep their uploaded tables. For every other ID the uploaded
                    ' configuration is replaced by the stored starting one.
                    If Not (intIdentify = 1 Or intIdentify = 5 Or intIdentify = 6) Then

                        ' Deletar as tabelas geradas para poder gerar um novo upload.
                        Try
                            MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração inicial como referência.", MsgBoxStyle.Information)
                            ' Order matters: _Config is dropped so the copy can recreate it from
                            ' _Config_Atual, and _Config_Atual is dropped only after the copy.
                            ' Errors are ignored, so a failed copy leaves no _Config table while
                            ' the message has already been shown.
                            Call ModSub_DeletaTabela(gdbTrab, strEquipName + "_Config")
                            Call ModSub_CopiaTabela(strEquipName + "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strEquipName + "_Config")
                            Call ModSub_DeletaTabela(gdbTrab, strEquipName + "_Config_Atual")
                        Catch ex As Exception

                        End Try

                    End If

                    Select Case intIdentify
                        Case 1, 5, 6  '   'Abre Container do configurador Local do WUI211
                            frmConfigWUI211.Show()
                        Case 2
                            frmWUC711AlarmeConfig.Show()
                        Case 3
                            'Container Canal do WCM211 não foi implementado até o momento

                        Case 4
                            frmWMP511.Close()
                            frmWMP511.Show()

                        Case 11  '1702 WMB101
                            frmWMB101_Explorer.Show()
                        Case 12, 13, 14, 15  'Equipamento WUC401 '1802
                            frmWUC401_Explorer.Show()
                        Case 22, 40   ' Identifica equipamento WUI101
                            frmWUI101_Explorer.Show()
                        Case 24, 25   ' Identifica equipamento WUC211
                            frmWUC211_Explorer.Show()
                        Case 27   ' Identifica equipamento WUI301 ' WUI301 ent saida
                            frmWUI301_Explorer.Show()
                        Case 30
                            frmWCC201_Explorer.Show()
                        Case 31
                            frmWTC211_Explorer.Show()

                        Case 7
                            'Container Canal da WBT201 não foi implementado até o momento
                        Case 8
                        Case 9
                            'Container Canal da WCS301 não foi implementado até o momento
                        Case 10
                            ' Equipament WUC411 não foi criado!!!
                        Case 16
                            'Container Canal da WCS201 não foi implementado até o momento
                        Case 17
                            'Container Canal da WVS101 não foi implementado até o momento
                        Case 18
                            'Container Canal da WIC101 não foi implementado até o momento
                        Case 19
                            ' Equipamento WBT306 na identificação não foi localizado um WBT306 assim sendo nao executa frmWBT306_Explorer.Show()
                        Case 20
                            'Container Canal da WTU201 não foi implementado até o momento
                        Case 21
                            'Container Canal da WPO201 não foi implementado até o momento
                        Case 23
                            'Container Canal da WUH101 não foi implementado até o momento
                        Case 26
                            ' Equipamento WUC712 não foi selecionado e o Upload irá retornar esse valor, assim a identificação não foi WUC712. Nao chama frmWUC711Explorer.Show()
                        Case 28
                            'Container Canal do WDA401 não foi implementado até o momento
                        Case 29
                            'Container Canal do WPW101 não foi implementado até o momento

                    End Select
                    'Mostra tela inicial da MDI
                    Me.Visible = True
                    Application.DoEvents()

                    lblInformation.Text = GetStrings(CInt(294 + gintLanguage)) 'Operação cancelada pelo usuário!
                    gintOnLineStatus = 0
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    frmMain.stBarLblOnOff.Text = "Offline"
                End If
            Else
            End If
            'Muda cursor e termina hampulheta, fim do UPLOAD.
            Application.UseWaitCursor = False
        End If

    End Sub


    ' *************************************************************************
    '   Nome:
    '       cmdDwl_Click
    '
    '   Objetivo:
    '       Trata o evento onde o usuário clica no botão DOWNLOAD
    '
    '   Parametros:
    '       sender: Referência ao objeto chamado
    '                (Argumento We)
    '       e:      E um objeto que contem as informações de eventos
    '                (Argumento De)
    '
    '   Retorno:
    '       Nenhum
    '
    ' *************************************************************************
    Private Sub cmdDwl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDwl.Click
        Dim intIndex As Integer = 0
        Dim AuStrNameSplit() As String
        Dim intIdEquip As Short = 0
        Dim strEquipName As String = ""
        Dim strNumVersion As String = String.Empty
        Dim intNumVersao As Integer = 0

        Dim inthightLight As Integer = CInt(dgViewScan.CurrentRow.Index)
        ReDim gArrayScan(dgViewScan.CurrentRow.Cells.Count)

        For intIndex = 0 To dgViewScan.CurrentRow.Cells.Count - 1
            'coloca todos os dados do grid de List Of Equipament no array de equipamentos encontrados durante0 o SCAN
            gArrayScan(intIndex) = CStr(dgViewScan.CurrentRow.Cells(intIndex).Value)
        Next intIndex

        'Carrega estrutura utilizada no UPLOAD com o equipamento a ser enviado
        gtypCmdLook.intID = CInt(gArrayScan(0))                'identifica equipamento
        gtypCmdLook.strTipoEquipamento = gArrayScan(1)         'usado para identificar o valor escolhido na combo TIPO DE EQUIPAMENTO
        gtypCmdLook.strWirebus = gArrayScan(2)         'usado para identificar o valor escolhido na combo TIPO DE EQUIPAMENTO
        gtypCmdLook.strFirmwareVersion = gArrayScan(3)     'usado para identificar o valor escolhido na combo VERSÃO
        gtypCmdLook.intSerialNumber = CInt(gArrayScan(4))      'usado para identificar a serie do equipamento  
        gtypCmdLook.strConfiguration = gArrayScan(5)   'armazena ultima configuração do dispositivo  
        gtypCmdLook.strDataHora = gArrayScan(6)      'armazena ultimo horario /data do  dispositivo
        gtypCmdLook.intStatus = CInt(gArrayScan(7))      'status = 1 = Configurações de falha

        gArrayScan(dgViewScan.CurrentRow.Cells.Count) = 3  'usado para identificar a seleção uma linha no grid de equipamentos disponíveis,

        gbytID = CInt(Val(gArrayScan(0)))

        frmMain.stBarLblStatusIDEquip.Text = GetStrings(CInt(68 + gintLanguage)) + " " + CStr(gbytID)
        gstrEquip = gArrayScan(1)

        AuStrNameSplit = gArrayScan(1).Split("/"c)
        strNumVersion = AuStrNameSplit(AuStrNameSplit.GetUpperBound(0))
        strNumVersion = strNumVersion.Substring(1, 1)
        intNumVersao = CShort(strNumVersion)

        gblnStopLooking = False 'Flag que indica se o usuario clicou em STOP ACHO INVÁLIDO
        Dim intIdentify As Integer = 0
        Dim strNomeEquip As String = String.Empty
        Call Sub_GetIDandNomeEqui(intIdentify, strNomeEquip)
        Dim IntIdEquip1 As Integer = MDB_FunIntGetIDDevice(AuStrNameSplit(0), intNumVersao)
        gtypCmdLook.intTipoEquipamento = IntIdEquip1
        ' The download goes ahead only when the type looked up from the selected row matches
        ' intIdentify. IDs 19 and 34 accept each other. IDs with no case here reach the download
        ' with no type check.
        Select Case intIdentify
            Case 1, 5, 6
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                Else
                    ' Verifica os canais de alarmes.
                    Dim IntMaiorVersaoFirmware As Integer = 0
                    Dim IntMenorVersaoFirmware As Integer = 0
                    Dim IntRevVersaoFirmware As Integer = 0
                    Dim ret As Boolean = Nothing
                    ret = Mod_Comm.FunGetFirmwareVersion(IntMaiorVersaoFirmware, IntMenorVersaoFirmware, IntRevVersaoFirmware)
                    ' The download is blocked when sensorSignal is 1 and the firmware is below
                    ' 2.9, meaning major under 2 or major 2 with minor under 9. Firmware 2.8 with
                    ' sensorSignal 1 stops here, while 2.9 goes on.
                    If (IntMaiorVersaoFirmware < 2 Or (IntMaiorVersaoFirmware = 2 And IntMenorVersaoFirmware < 9)) And (Mod_Comm.sensorSignal = 1) Then
                        MsgBox(GetStrings(633 + gintLanguage), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            Case 2
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 3 'WCM 211
            Case 4
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 10
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(CInt(295 + gintLanguage)), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 11 '1702 WMB101
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 12, 13, 14, 15  'Equipamento WUC401 '1802
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 19, 34
                If Not (IntIdEquip1 = 19 Or IntIdEquip1 = 34) Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 22, 40   ' Identifica equipamento WUI101 ou WUI101-2
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 24, 25   ' Identifica equipamento WUC211
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 27
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 30
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 31
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 36, 37, 38, 39, 41, 42  'WMT305
                If Not IntIdEquip1 = intIdentify Then
                    MsgBox(GetStrings(295 + gintLanguage) + " Para continuar é necessário utilizar a função Conversor de Configuração, localizada no MENU Ferramentas --> Conversor de Configuração.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
        End Select

        'verificar se está modificado, se sim, salva
        If ((gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False) Or _
            (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And _
                gobjFileStatus.Modified = True)) Then

            ' This is asked when an open configuration has never been saved or has changed since
            ' its last save. Yes saves first, No downloads without saving and Cancel stops.
            Select Case MsgBox(GetStrings(CInt(296 + gintLanguage)), _
                            MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + _
                            MsgBoxStyle.DefaultButton1, GetStrings(CInt(195 + gintLanguage)))
                Case MsgBoxResult.Yes
                    Call frmMain.cmdFileSave()
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        frmMain.Text = "Garravel" + " [" + gstrEquip + "]"

        ' Same rule as in upload: anything other than address 1, 19200 baud and no parity clears
        ' the default flag.
        If gbytID <> 1 Or Not gstrBaudRate = "19200" Or StrComp(gstrParidade, "None", CompareMethod.Text) <> 0 Then
            gblnAjustePadrao = False
        End If

        ' The form is hidden for the download and shown again only on the failure path below.
        Me.Visible = False
        frmMain.sbarLbl_Rx.Visible = True
        frmMain.sbarLbl_Tx.Visible = True

        'faz DOWNLOAD ou limpa telas de DOWNLOAD ok
        Dim blnDwlOk As Boolean = False

        ' A case with no download call leaves blnDwlOk False and takes the failure path below. ID
        ' 26 refreshes its own channel table but uses the same download routine as ID 2.
        Select Case intIdentify

            Case 1, 5, 6
                ' Verifica se algum canal de entrada foi colocado como função de alarme
                Dim IntMaiorVersaoFirmware As Integer = 0
                Dim IntMenorVersaoFirmware As Integer = 0
                Dim IntRevVersaoFirmware As Integer = 0
                Dim ret As Boolean = Nothing
                ret = Mod_Comm.FunGetFirmwareVersion(IntMaiorVersaoFirmware, IntMenorVersaoFirmware, IntRevVersaoFirmware)
                ' Relay mode settings need firmware 2.8.8 or later: major above 2, major 2 with
                ' minor above 8, or 2.8 with revision 8 or more. 2.8.7 shows the warning, while
                ' 2.8.8 and 2.9.0 do not. The download goes ahead either way.
                If (IntMaiorVersaoFirmware > 2 Or (IntMaiorVersaoFirmware = 2 And IntMenorVersaoFirmware > 8)) Or _
                    (IntMaiorVersaoFirmware = 2 And IntMenorVersaoFirmware = 8 And IntRevVersaoFirmware >= 8) Then
                Else
                    MsgBox("A versão atual de firmware " + gtypCmdLook.strFirmwareVersion + " não suporta a configuração do 'MODO RELE'. Estes parametros não serão enviados para a WUI211", MsgBoxStyle.Exclamation)
                End If
                blnDwlOk = MCM_FunBool_Download()
            Case 2
                Mod_AtualizaDBCanalWUC711()
                blnDwlOk = MCM_FunBool_Download_WUC711()
            Case 3 ' Não tem WCM211
            Case 4
                blnDwlOk = FunBln_DownConfigWMP511()
            Case 11 '1702 WMB101
                blnDwlOk = FunBln_DownConfigWMB101()
            Case 12, 13, 14, 15  'Equipamento WUC401 '1802
                Mod_AtualizaDBCanalWUC401()
                blnDwlOk = FunBln_DownConfigWUC401()
            Case 19, 34  'Equipamento WBT306 '1902   
                ' The WBT306 explorer is closed before the download and reopened afterwards, on
                ' success and on failure alike.
                frmWBT306_Config.disableSRETDwl()
                Call frmWBT306_Explorer.Close()
                Call Mod_AtualizaDBCanalWBT306()
                blnDwlOk = MCM_FunBool_Download_WBT306()
            Case 22, 40   ' Identifica equipamento WUI101 e WUI101-2
                Mod_AtualizaDBCanalWUI101()
                blnDwlOk = FunBln_DownConfigWUI101()
            Case 24, 25   ' Identifica equipamento WUC211
                Mod_AtualizaDBCanalWUC211()
                blnDwlOk = FunBln_DownConfigWUC211()
            Case 27
            Case 26
                'Atualizar os valores default do DB que servem de base para computar este download.
                Mod_AtualizaDBCanalWUC712()

                blnDwlOk = MCM_FunBool_Download_WUC711()
            Case 30
                Mod_AtualizaDBCanalWCC201()
                blnDwlOk = FunBln_DownConfigWCC201()
            Case 31
                Mod_AtualizaDBCanalWTC211()
                blnDwlOk = FunBln_DownConfigWTC211()
            Case 36, 37, 38, 39, 41, 42 'WMT305
                Mod_AtualizaDBCanalWMT305()
                blnDwlOk = MCM_FunBool_Download_WMT305()
        End Select

        If blnDwlOk Then 'operação DOWNLOAD ok  aqui foi feito download ok!
            Application.DoEvents()
            gintOnLineStatus = gintOnLineStatus Or 1

            Select Case intIdentify 'Alterado para possibilitar entarem apenas os container....
                Case 1, 5, 6 '         'Abre Container do configurador Local do WUI211
                    frmConfigWUI211.Show()

                Case 2
                    '[CONTAINER WUC711]
                    frmWUC711Explorer.Show()

                Case 3 'WCM 211
                Case 4
                    frmWMP511.Close()  'fechar o explorador ou testar para saber se é o explorador antes de atualizar o PV! Apenas desligar o temporizador.
                    frmWMP511.Show()
                Case 11 '1702 WMB101
                    frmWMB101_Explorer.Show()
                Case 12, 13, 14, 15  'Equipamento WUC401 '1802
                    frmWUC401_Explorer.Show()
                Case 19, 34  'Equipamento WBT306 '1902
                    frmWBT306_Explorer.Show()
                Case 22, 40
                    frmWUI101_Explorer.Show()
                Case 24, 25
                    frmWUC211_Explorer.Show()
                Case 26
                    frmWUC712Explorer.Show()
                Case 27
                    frmWUI301_Explorer.Show()
                Case 30
                    frmWCC201_Explorer.Show()
                Case 31
                    frmWTC211_Explorer.Show()
                Case 36, 37, 38, 39, 41, 42
                    frmWMT305_Explorer.Show()
            End Select

            frmMain.Enabled = True
            For Each objFilho As Form In frmMain.MdiChildren : objFilho.Enabled = True : Next
            Me.Hide()

            gintOnLineStatus = gintOnLineStatus Or 1 'gintOnLineStatus é usada para sincronizar a thread de COM de maneira concorrente, uma vez que há callBacks e eventos, ele centraliza as coisas.
            'Bit 0 = OnLine/Offline, 1= Look, 0 = Conf Tipo  2 = Conf Também ajuda a indicar se está online no meio da coisa
            ReDim gAsyncCmmdSend(0)

            'Indica que o programa está on-line. Usada para evitar procurar por comando de polling dentro do monitoramento do EVENTO
            'ONCOMM. A procura de comando de polling dentro do evento causa sobrecarga no programa.
            Call frmMain.Sub_GoOnline()

            ' 65536 is bit 16 of gintOnLineStatus. It is set while any status bit is set and
            ' cleared otherwise.
            If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                If gintOnLineStatus > 0 Then
                    gintOnLineStatus = gintOnLineStatus Or 65536
                Else
                    gintOnLineStatus = gintOnLineStatus And (Not 65536)
                End If

                Dim MaiorVersaoFirmware As Integer = Nothing
                Dim MenorVersaoFirmware As Integer = Nothing
                Dim RevVersaoFirmware As Integer = Nothing
                Call Mod_Comm.FunGetFirmwareVersion(MaiorVersaoFirmware, MenorVersaoFirmware, RevVersaoFirmware)

                ' The firmware version is compared as major, then minor, then revision, and every
                ' group also needs bit 0, the on-line bit, to be set.
                If (gintOnLineStatus And 1) <> 0 And (MaiorVersaoFirmware > 1 Or (MaiorVersaoFirmware = 1 And MenorVersaoFirmware >= 1)) Then
                    frmWMT305_Config.gbAutoLimpante.Enabled = True
                Else
                    frmWMT305_Config.gbAutoLimpante.Enabled = False
                End If

                If (gintOnLineStatus And 1) <> 0 And (MaiorVersaoFirmware > 2 Or (MaiorVersaoFirmware = 2 And MenorVersaoFirmware >= 3)) Then
                    frmWMT305_Config.gbCoefTemp.Visible = True
                    frmWMT305_Config.gbTempRef.Visible = True
                Else
                    frmWMT305_Config.gbCoefTemp.Visible = False
                    frmWMT305_Config.gbTempRef.Visible = False

                End If

                If (gintOnLineStatus And 1) <> 0 And (MaiorVersaoFirmware > 2 Or (MaiorVersaoFirmware = 2 And (MenorVersaoFirmware > 3 Or (MenorVersaoFirmware = 3 And RevVersaoFirmware >= 16)))) Then
                    frmWMT305_Config.gbdThresholdFiltro.Visible = True
                    frmWMT305_Config.gbdNumPtsBrix.Visible = True
                Else
                    frmWMT305_Config.gbdThresholdFiltro.Visible = False
                    frmWMT305_Config.gbdNumPtsBrix.Visible = False
                End If

            End If

            ' Only the first of these two forms found open gets the asynchronous parameter read.
            If MGE_CheckIsFormOpened("frmWUC711_Dwl_Up") Then 'early binding
                frmWUC711_Dwl_Up.SubCmdAssynLerPrmComm()
            ElseIf MGE_CheckIsFormOpened("frmWBT306_Dwl_Up") Then
                frmWBT306_Dwl_Up.SubCmdAssynLerPrmComm()
            End If

            Application.UseWaitCursor = False 'Fim do ciclo de espera
        Else
            Select Case intIdentify

                Case 1, 5, 6
                    frmConfigWUI211.Close()
                Case 2
                    frmWUC711Explorer.Show()
                Case 3
                    'Em implementação
                Case 4
                    frmWMP511.Close()
                Case 11 '1702 WMB101
                    frmWMB101_Explorer.Show()
                Case 12, 13, 14, 15  'Equipamento WUC401 '1802
                    frmWUC401_Explorer.Show()
                Case 19, 34  'Equipamento WBT306 '1902
                    frmWBT306_Explorer.Show()
                Case 22, 40   ' Identifica equipamento WUI101
                    frmWUI101_Explorer.Show()
                Case 24, 25   ' Identifica equipamento WUC211
                    frmWUC211_Explorer.Show()
                Case 26
                    frmWUC712Explorer.Show()
                Case 27   ' Identifica equipamento WUI301
                    frmWUI301_Explorer.Show()
                Case 30
                    frmWCC201_Explorer.Show()
                Case 31
                    frmWTC211_Explorer.Show()
                Case 36, 37, 38, 39, 41, 42 'WMT305
                    frmWMT305_Explorer.Show()
            End Select

            frmMain.sbarLbl_Rx.Visible = False
            frmMain.sbarLbl_Tx.Visible = False

            Me.Visible = True
            'Variavel que indica que o programa está on-line
            'Usada para evitar procurar por comando de polling dentro do monitoramento do EVENTO
            'ONCOMM. A procura de comando de polling dentro do evento causa sobrecarga no programa.
            gintOnLineStatus = 0

        End If
    End Sub

#End Region ' Relacionadas a procurar/adicionar/identificar equipamentos

#Region "Classes e subroutines específicas"

    Sub New()
        InitializeComponent()

        ' frmMain is shown first. The port, baud and parity lists are loaded only while bit 0 of
        ' gintOnLineStatus is clear, so a form built while on-line keeps them empty.
        Call frmMain.Show()
        'Faz Inicialização com base na DB 
        If Not ((gintOnLineStatus And 1) <> 0) Then Call Sub_InicializeFrmOnline()

        'Update linguagem after language has been selected.
        Call Sub_UpdateLanguage_frmOnline()
    End Sub

    ' *************************************************************************
    '   Nome:
    '       Sub_UpdateLanguage_frmOnline
    ' *************************************************************************
    Public Sub Sub_UpdateLanguage_frmOnline()

        Me.Text = GetStrings(CInt(279 + gintLanguage))
        lblPortNumber.Text = GetStrings(CInt(69 + gintLanguage))
        lblBaudRate.Text = GetStrings(CInt(70 + gintLanguage))
        lblParity.Text = GetStrings(CInt(71 + gintLanguage))
        optEndereco.Text = GetStrings(CInt(280 + gintLanguage))
        optPadrao.Text = GetStrings(CInt(281 + gintLanguage))
        optEspecificar.Text = GetStrings(CInt(282 + gintLanguage))

        cmdProcurar.Text = GetStrings(CInt(279 + gintLanguage))
        cmdParar.Text = GetStrings(CInt(127 + gintLanguage))
        cmdDwl.Text = GetStrings(CInt(85 + gintLanguage))
        cmdUpl.Text = GetStrings(CInt(86 + gintLanguage))
        cmdSair.Text = GetStrings(CInt(9 + gintLanguage))
        optChecarde.Text = GetStrings(CInt(361 + gintLanguage))
        lbla.Text = GetStrings(CInt(362 + gintLanguage))

        'configura colunas do grid em função da linguagem selecionada
        dgViewScan.Columns(0).HeaderText = GetStrings(CInt(283 + gintLanguage))
        dgViewScan.Columns(1).HeaderText = GetStrings(CInt(284 + gintLanguage))
        dgViewScan.Columns(2).HeaderText = GetStrings(CInt(285 + gintLanguage))
        dgViewScan.Columns(3).HeaderText = GetStrings(CInt(286 + gintLanguage))
        dgViewScan.Columns(4).HeaderText = GetStrings(CInt(287 + gintLanguage))
        dgViewScan.Columns(5).HeaderText = GetStrings(CInt(7 + gintLanguage))
        dgViewScan.Columns(6).HeaderText = GetStrings(CInt(288 + gintLanguage))

    End Sub

    ''' <summary>
    ''' A search that ends early gives the buttons back: Upload and the comm parameters when the grid
    ''' holds devices (Download too with a file open), Search and Exit, and not Stop.
    ''' </summary>
    Private Sub Sub_HabilitaBotoesFimProcura()
        If dgViewScan.Rows.Count > 0 Then 'habita botões se modelos foram selecionados
            cmdUpl.Enabled = True
            cmdCommPrm.Enabled = True
            If gobjFileStatus.FileOpened Then cmdDwl.Enabled = True
        End If
        cmdParar.Enabled = False
        cmdSair.Enabled = True
        cmdProcurar.Enabled = True
    End Sub

    ' *************************************************************************
    '   Nome:
    '       Sub_InicializeFrmOnline
    ' *************************************************************************
    Private Sub Sub_InicializeFrmOnline()

        Dim i As Integer = 0
        Dim strSQL As String = ""
        Dim dbrec As DAO.Recordset

        'carrega as portas que podem ser usadas para comunicação (de 1 a 30)
        For i = 1 To 30
            ' Item i minus 1 is Com i, which matches the SelectedIndex + 1 rule used for
            ' gstrNumPortaCom.
            Call cmbPort.Items.Add("Com" + CStr(i))
        Next i

        ' An empty or non-numeric gstrNumPortaCom gives Val 0 and index -1, leaving no port
        ' chosen. A number above 30 is past the end of the list, and the assignment throws.
        cmbPort.SelectedIndex = CInt(Val(gstrNumPortaCom) - 1)

        strSQL = "SELECT * FROM BaudRate ; "
        dbrec = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not dbrec.EOF Then

            Do While Not dbrec.EOF
                With cmbBaudRate
                    Call .Items.Add(dbrec.Fields("Taxa").Value)
                End With
                dbrec.MoveNext()
            Loop
        End If
        dbrec.Close()


        strSQL = "SELECT * FROM Paridade ; "
        dbrec = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not dbrec.EOF Then

            Do While Not dbrec.EOF
                With cmbParity
                    Call .Items.Add(dbrec.Fields("Paridade").Value)
                End With
                dbrec.MoveNext()
            Loop
        End If
        dbrec.Close()

        ' These are set after the lists are filled, because checking a radio button runs
        ' SubSetPrmComm through CheckedChanged. SubSetPrmComm writes into these combo boxes and
        ' the address controls.
        If gblnAjustePadrao Then
            optPadrao.Checked = True
        Else
            optEspecificar.Checked = True
        End If

        ' The network port is fixed here and only displayed.
        gintENPort = 502
        lblIPAddress.Text = gstrENIP
        lblPortaE.Text = CStr(gintENPort)

        ' Types below 2, the serial links, show the serial settings; every other value shows the network ones.
        If gbytTipoConexao < CommConnectType.Enet Then
            cmbParity.Visible = True
            lblParity.Visible = True
            cmbPort.Visible = True
            lblPortNumber.Visible = True
            cmbBaudRate.Visible = True
            lblBaudRate.Visible = True
            lblIP.Visible = False
            lblIPAddress.Visible = False
            lblPorta.Visible = False
            lblPortaE.Visible = False
            gbSettPorta.Text = "Serial"
        Else 'ETHERNET
            cmbParity.Visible = False
            lblParity.Visible = False
            cmbPort.Visible = False
            lblPortNumber.Visible = False
            cmbBaudRate.Visible = False
            lblBaudRate.Visible = False
            lblIP.Visible = True
            lblIPAddress.Visible = True
            lblPorta.Visible = True
            lblPortaE.Visible = True
            gbSettPorta.Text = "Ethernet"
        End If

        ' Download, Upload, Parar and Com Prm stay disabled until a scan finds a device.
        cmdDwl.Enabled = False
        cmdUpl.Enabled = False
        cmdParar.Enabled = False
        cmdCommPrm.Enabled = False
    End Sub

    ' *************************************************************************
    '   Nome:
    '       cmbPort_KeyPress
    ' *************************************************************************
    Private Sub cmbPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPort.KeyPress
        ' Typed characters are replaced by Chr(0), so the port can only be picked from the list.
        e.KeyChar = Chr(0)
    End Sub

    ' *************************************************************************
    '   Nome:
    '       cmbPort_SelectedIndexChanged
    ' *************************************************************************
    Private Sub cmbPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPort.SelectedIndexChanged
        ' Keeps gstrNumPortaCom in step with the list; no selection gives 0.
        gstrNumPortaCom = CStr(cmbPort.SelectedIndex + 1)
    End Sub

    ' *************************************************************************
    '   Nome:
    '       cmbBaudRate_SelectedIndexChanged
    ' *************************************************************************
    Private Sub cmbBaudRate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBaudRate.SelectedIndexChanged
        gstrBaudRate = Me.cmbBaudRate.SelectedItem.ToString()
    End Sub


    ' *************************************************************************
    '   Nome:
    '       cmbParity_KeyPress
    ' *************************************************************************
    Private Sub cmbParity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbParity.KeyPress
        ' As with the port list, typed characters are replaced by Chr(0), so parity can only be
        ' picked from the list.
        e.KeyChar = Chr(0)
    End Sub

    ' *************************************************************************
    '   Nome:
    '       cmbParity_SelectedIndexChanged
    ' *************************************************************************
    Private Sub cmbParity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbParity.SelectedIndexChanged

        gstrParidade = Me.cmbParity.SelectedItem.ToString()

    End Sub

    ' *************************************************************************
    '   Nome:
    '       dgViewScan_CellContentClick
    ' *************************************************************************
    Private Sub dgViewScan_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewScan.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies the selected row as the upload handler does and marks the operation as 1. It then
    ''' opens the parameter form for that address, with gbytID already set, before hiding this form.
    ''' </summary>
    Private Sub cmdCommPrm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCommPrm.Click
        Dim intIndex As Integer = 0
        ReDim gArrayScan(dgViewScan.CurrentRow.Cells.Count)

        For intIndex = 0 To dgViewScan.CurrentRow.Cells.Count - 1
            System.Windows.Forms.Application.DoEvents()
            'coloca todos os dados do grid de List Of Equipament no array de equipamentos encontrados durante0 o SCAN
            gArrayScan(intIndex) = dgViewScan.CurrentRow.Cells(intIndex).Value.ToString()
        Next intIndex

        'Carrega estrutura utilizada no UPLOAD com o equipamento a ser enviado
        gtypCmdLook.intID = CInt(gArrayScan(0))                'identifica equipamento
        gtypCmdLook.strTipoEquipamento = gArrayScan(1)         'usado para identificar o valor escolhido na combo TIPO DE EQUIPAMENTO
        gtypCmdLook.strWirebus = gArrayScan(2)         'usado para identificar o valor escolhido na combo TIPO DE EQUIPAMENTO
        gtypCmdLook.strFirmwareVersion = gArrayScan(3)     'usado para identificar o valor escolhido na combo VERSÃO
        gtypCmdLook.intSerialNumber = CInt(gArrayScan(4))      'usado para identificar a serie do equipamento  
        gtypCmdLook.strConfiguration = gArrayScan(5)   'armazena ultima configuração do dispositivo  
        gtypCmdLook.strDataHora = gArrayScan(6)      'armazena ultimo horario /data do  dispositivo
        gtypCmdLook.intStatus = CInt(gArrayScan(7))      'status = 1 = Configurações de falha

        Dim arrAuxName() As String = gArrayScan(1).Split("/"c)
        Dim strAuxVersao As String = arrAuxName(arrAuxName.GetUpperBound(0))
        'Retirar o V da versao do Equip
        strAuxVersao = strAuxVersao.Substring(1, 1)
        'Transforma a versao em Short
        Dim strNumVersao As Short = CShort(strAuxVersao)
        Dim IntIdEquip As Integer = MDB_FunIntGetIDDevice(arrAuxName(0), strNumVersao)
        gtypCmdLook.intTipoEquipamento = IntIdEquip

        gArrayScan(dgViewScan.CurrentRow.Cells.Count) = 1

        gbytID = CInt(gArrayScan(0))

        frmCommPrm.Show()
        frmCommPrm.ReadDevice()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Same double call as optPadrao: both buttons' handlers run on a switch, and SubSetPrmComm
    ''' decides only from optPadrao.Checked.
    ''' </summary>
    Private Sub optEspecificar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEspecificar.CheckedChanged
        SubSetPrmComm()
    End Sub


    ''' <summary>
    ''' Applies the port and address settings for the chosen option. Padrão forces no parity, 19200
    ''' baud and the single address 1, and locks all of them. Especificar unlocks them and restores
    ''' the last used port, baud rate, parity and address.
    ''' </summary>
    Private Sub SubSetPrmComm()
        If optPadrao.Checked Then

            gstrParidade = "None"
            cmbParity.Text = gstrParidade

            gstrBaudRate = "19200"
            cmbBaudRate.Text = gstrBaudRate

            cmbBaudRate.Enabled = False
            cmbParity.Enabled = False

            ' Checking optEndereco runs its handler, which re-enables the address box, so the
            ' disabling below must come after this line. The handler runs only if the button was
            ' not already checked.
            optEndereco.Checked = True
            optChecarde.Enabled = False
            nUpDownStartID.Enabled = False
            nUpDownEndID.Enabled = False
            nUpDownStartID.Value = 1
            nUpDownEndID.Value = 1
            nUpDownEndereco.Value = 1
            nUpDownEndereco.Enabled = False
            fbytIDInicial = 1
            fbytIDFinal = 1
            gblnAjustePadrao = True

        Else
            cmbBaudRate.Enabled = True
            cmbParity.Enabled = True
            optChecarde.Enabled = True
            optEndereco.Enabled = True
            optEspecificar.Enabled = True
            optPadrao.Enabled = True
            nUpDownEndereco.Enabled = True
            nUpDownEndID.Enabled = True
            nUpDownStartID.Enabled = True

            'coloca as configuração de porta de comunicação utilizadas pelo ultimo equipamento quer sido abertos
            cmbParity.Text = gstrParidade
            cmbBaudRate.Text = gstrBaudRate
            ' As in the Padrão branch, optEndereco's handler runs here, so the start and end boxes
            ' are disabled after this line.
            optEndereco.Checked = True
            nUpDownStartID.Enabled = False
            nUpDownEndID.Enabled = False
            cmbPort.SelectedIndex = CInt(Val(gstrNumPortaCom) - 1)
            ' gbytID must lie between 1 and 255, because NumericUpDown throws on a value outside
            ' its limits, such as 0.
            nUpDownEndereco.Value = gbytID      'atribui id carregado ao endereço do form. polling by address
            ' These values come from the start and end boxes, not from the address box. Procurar
            ' recomputes both fields before each scan anyway.
            fbytIDInicial = CByte(nUpDownStartID.Value)
            fbytIDFinal = CByte(nUpDownEndID.Value)
            gblnAjustePadrao = False
        End If
    End Sub

#End Region ' Classes e subroutines específicas

End Class
