' Runs the communication screen for a device with four rules: it loads, checks and saves the IP
' address and mask, formats the device memory, and sends each checked rule's settings as a "DL200
' CONFn" text command. Rule data come from the DAO table named by Sub_GetIDandNomeEqui plus
' "_Config", with one row per Regra 1 to 4. Per-rule controls are reached through arrays built in
' Load and indexed by rule minus one. A download first checks the address and rejects repeated
' file-name prefixes, then sends each rule with retries and expects the command echoed back. Full
' success turns the online status on and calls frmMain.Sub_GoOnline; while online, the download
' button only queues command 612 in gAsyncCmmdSend.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System.IO

Partial Public Class frmWED701_Comm
    Inherits System.Windows.Forms.Form
    Private fblnDataArrivalState As Boolean = False
    Private fintID As Integer = 0
    ''' <summary>
    ''' Starts at -1 rather than 0.
    ''' </summary>
    Private fintIndexArquivo As Integer = -1
    ''' <summary>
    ''' Friend, so other code in the same assembly can read or set it; starts empty.
    ''' </summary>
    Friend fstrCmdBaixarDados As String = ""

    ''' <summary>
    ''' Sends "DL200 FORMAT" up to gbytNumRetrans + 1 times and returns True only when the reply
    ''' text is "Memory Card Formatted.". With gbytNumRetrans = 2, attempts 1, 2 and 3 are made, and
    ''' the final error box appears on attempt 3 because 3 &gt; 2.
    ''' </summary>
    Public Function FunBlnSendCmdFormatarMem() As Boolean
        Dim lclblnResp As Boolean = False
        Dim shtTamMinResposta As Short = 0
        Dim strCmdFormatCard As String

        ' 300 is passed as the fourth argument of MCO_FunboolEnvRecDado, and 2000 as its last
        ' argument.
        shtTamMinResposta = CShort(300)
        strCmdFormatCard = ""
        Dim SBufferOut As String = "DL200 FORMAT"
        Dim intCountTentativas As Integer = 0

        For intCountTentativas = 1 To gbytNumRetrans + 1

            ' Cleared before each attempt so an old reply can't be mistaken for a new one.
            strCmdFormatCard = Nothing
            sub_RxTxImg(False) 'Ligar Led de TX
            ' A False return from the send call ends the whole function at once with False; no
            ' further retries are tried.
            If Not MCO_FunboolEnvRecDado(CByte(intCountTentativas), SBufferOut, strCmdFormatCard, shtTamMinResposta, False, 2000) Then
                MsgBox("Erro Enviar comando Formatar Memoria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Application.UseWaitCursor = False

                Return lclblnResp
            End If

            'Testar resposta
            If strCmdFormatCard = "Memory Card Formatted." Then
                lclblnResp = True

                Me.lblStatusFormat.Text = "Memory Card Formatted. " & Date.Now

                Exit For
            Else
                Me.lblStatusFormat.Text = "Erro na formatação da memória."
                ' Only the last attempt shows the box and closes the progress form; earlier failed
                ' attempts just loop and resend.
                If intCountTentativas > gbytNumRetrans Then
                    MsgBox("Erro Enviar comando Formatar Memoria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))

                    frmPrgBar.Close()

                    Application.UseWaitCursor = False

                    frmMain.sbStatusBar_Panel3.Visible = False

                End If

            End If

        Next

        ' Reached after success or after every retry failed; lclblnResp tells the two apart.
        Application.UseWaitCursor = False

        Return lclblnResp
    End Function
    ''' <summary>
    ''' Enables or disables the stop button of rule 1 to 4; any other rule number matches no Case
    ''' and changes nothing.
    ''' </summary>
    Public Sub SubHabilitaCmdStopRegras(ByVal pintRegra As Integer, ByVal pbln As Boolean)
        Select Case pintRegra
            Case 1
                Me.cmdAquiR1Parar.Enabled = pbln

            Case 2
                Me.cmdAquiR2Parar.Enabled = pbln

            Case 3
                Me.cmdAquiR3Parar.Enabled = pbln

            Case 4
                Me.cmdAquiR4Parar.Enabled = pbln
        End Select
    End Sub
    ''' <summary>
    ''' Same mapping as SubHabilitaCmdStopRegras, applied to the start buttons.
    ''' </summary>
    Public Sub SubHabilitaCmdStartRegras(ByVal pintRegra As Integer, ByVal pbln As Boolean)
        Select Case pintRegra
            Case 1
                Me.cmdAquiR1Iniciar.Enabled = pbln
                'Fim regra 1

            Case 2
                Me.cmdAquiR2Iniciar.Enabled = pbln
                'Fim Regra 2

            Case 3
                Me.cmdAquiR3Iniciar.Enabled = pbln
                'Fim Regra 3

            Case 4
                Me.cmdAquiR4Iniciar.Enabled = pbln
                'Fim Regra 4

        End Select
    End Sub

    ''' <summary>
    ''' Returns True when two different rules share the same file-name prefix (text before the first
    ''' underscore). For each rule 1 to 4 it reads that rule's prefix, then scans every row of the
    ''' _Config table for another Regra with the same prefix. Example: rule 1 "LOG_A" and rule 3
    ''' "LOG_B" both give "LOG", so the scan for rule 1 returns True. If a rule has no row, the
    ''' search stops and returns False.
    ''' </summary>
    Public Function FunBlnCheckRepNomeArquivo() As Boolean
        Dim blnResp As Boolean
        Dim intCanal As Integer
        Dim strSQL As String
        Dim rcsTmp As DAO.Recordset
        Dim intID As Integer = 0
        Dim strTabelaTemp As String = ""

        ' Only the table name is used here; intID is filled but not read afterwards.
        Call Sub_GetIDandNomeEqui(intID, strTabelaTemp)

        For intCanal = 1 To 4
            strSQL = "SELECT * FROM " & strTabelaTemp & "_Config " _
                   & "Where Regra = " & CStr(intCanal) & " ;"
            rcsTmp = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rcsTmp.EOF Then
                blnResp = False
                ' Closed here because Exit For skips the Close at the end of the loop body.
                rcsTmp.Close()
                Exit For
            Else
                'posiciona na regra para extrair o nome do arquivo e depois fecha o rcsTmp
                Dim strNomeArquivoA As String = ""

                strNomeArquivoA = FunStrPrefixoNome(rcsTmp.Fields("NomeArquivo").Value)
                ' The rule's own recordset is closed before the same variable is reused for the
                ' full-table scan.
                rcsTmp.Close()


                strSQL = "SELECT * FROM " & strTabelaTemp & "_Config  ;"
                rcsTmp = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rcsTmp.EOF Then
                    rcsTmp.MoveFirst()

                    While Not rcsTmp.EOF

                        ' Rows of the same rule are skipped, so a name never matches itself; with
                        ' Option Compare Text, "log" and "LOG" count as equal prefixes.
                        If rcsTmp.Fields("Regra").Value <> intCanal And strNomeArquivoA = FunStrPrefixoNome(rcsTmp.Fields("NomeArquivo").Value) Then
                            ' The recordset is closed before returning early, because the Close
                            ' after the loop is not reached.
                            rcsTmp.Close()
                            blnResp = True
                            Return blnResp
                        End If
                        rcsTmp.MoveNext()
                    End While
                End If

            End If

            ' Closes the full-table recordset from the scan, or the single-rule one when that scan
            ' found no rows.
            rcsTmp.Close()
        Next

        Return blnResp

    End Function

    ''' <summary>
    ''' Returns the part of the file name that is sent to the device (text before the first
    ''' underscore). A NULL name gives "".
    ''' </summary>
    Private Function FunStrPrefixoNome(ByVal pobjNome As Object) As String
        If pobjNome Is DBNull.Value OrElse pobjNome Is Nothing Then Return ""
        ' A name with no underscore comes back whole, e.g. "DADOS" gives "DADOS"; "_X" gives "".
        Return CStr(pobjNome).Split("_"c)(0)
    End Function


#Region "Program - Sub Load"    'Sub Load ============================================================
    '*** Função:   Carrega Config. de Canais e monta o form                      ***
    '*** Parâm.:   Nenhum                                                        ***
    '*** Retorno:  sem retorno.                                                  ***
    '*** Upd.:     06/02/07                                                      ***

    Private Sub frmWED701_Comm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These arrays must be filled before any Sub_CleanPic or Sub_ControlPic call, since those
        ' routines index them. Element 0 belongs to rule 1, up to element 3 for rule 4.
        fchkRegrasDwl = New CheckBox() {chkRegra1, chkRegra2, chkRegra3, chkRegra4}
        fpicRegrasDwl_Ok = New PictureBox() {Me.picDwlRegra1_OK, Me.picDwlRegra2_OK, picDwlRegra3_OK, Me.picDwlRegra4_OK}
        fpicRegrasDwl_Err = New PictureBox() {Me.picDwlRegra1_Err, Me.picDwlRegra2_Err, picDwlRegra3_Err, Me.picDwlRegra4_Err}
        fpicRegrasUpl_Ok = New PictureBox() {Me.picUplRegra1_OK, Me.picUplRegra2_OK, Me.picUplRegra3_OK, Me.picUplRegra4_OK}
        fpicRegrasUpl_Err = New PictureBox() {Me.picUplRegra1_Err, Me.picUplRegra2_Err, Me.picUplRegra3_Err, Me.picUplRegra4_Err}
        Sub_CleanPicDwl()
        Sub_CleanPicUpl()

        Dim strIPAddress As String = ""
        Dim strNetMask As String = ""
        ' The address and port are set globally here, so later sends use the stored address even
        ' before Apply is pressed.
        Call Sub_GeIPfromDB(strIPAddress, strNetMask)
        gstrENIP = strIPAddress
        gintENPort = 6342
        Me.txtIPAddress.Text = strIPAddress
        Me.txtMask.Text = strNetMask
        Me.txtIPAtual.Text = strIPAddress

        Me.lblMsgDwlRegras.Text = ""
        Me.txtFileOpened.Text = gstrAppPath & "Working"
    End Sub
#End Region

    ''' <summary>
    ''' Shows either the OK or the error icon for a rule in the download column and hides the other.
    ''' pintRegra is 1 to 4 and maps to array index pintRegra - 1, e.g. rule 4 uses element 3.
    ''' </summary>
    Private Sub Sub_ControlPicDwlRegras(ByVal pintRegra As Integer, ByVal pblnDwlOk As Boolean)
        If pblnDwlOk Then
            fpicRegrasDwl_Ok(pintRegra - 1).Visible = True
            fpicRegrasDwl_Err(pintRegra - 1).Visible = False

        Else
            fpicRegrasDwl_Err(pintRegra - 1).Visible = True
            fpicRegrasDwl_Ok(pintRegra - 1).Visible = False

        End If

    End Sub
    ''' <summary>
    ''' Same behaviour as Sub_ControlPicDwlRegras, but for the upload icon arrays.
    ''' </summary>
    Private Sub Sub_ControlPicUplRegras(ByVal pintRegra As Integer, ByVal pblnDwlOk As Boolean)

        If pblnDwlOk Then
            fpicRegrasUpl_Ok(pintRegra - 1).Visible = True
            fpicRegrasUpl_Err(pintRegra - 1).Visible = False

        Else
            fpicRegrasUpl_Err(pintRegra - 1).Visible = True
            fpicRegrasUpl_Ok(pintRegra - 1).Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Hides both icons of every rule, giving a blank state before a new download run.
    ''' </summary>
    Private Sub Sub_CleanPicDwl()
        Dim intX As Integer

        For intX = 0 To fpicRegrasDwl_Ok.Length - 1
            fpicRegrasDwl_Ok(intX).Visible = False
            fpicRegrasDwl_Err(intX).Visible = False
        Next

    End Sub
    Private Sub Sub_CleanPicUpl()
        Dim intX As Integer

        For intX = 0 To fpicRegrasUpl_Ok.Length - 1
            fpicRegrasUpl_Ok(intX).Visible = False
            fpicRegrasUpl_Err(intX).Visible = False
        Next

    End Sub

''' <summary>
''' Makes this form an MDI child of the frmMain default instance and shows that main form.
''' </summary>
Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

#Region "Dados Gerais"
#Region "Dados Gerais - Button's"
    ''' <summary>
    ''' Fun_ValidarTodosDados has already shown its own message and restored the bad fields before
    ''' this second message appears. The address is saved and the form closed only when both fields
    ''' are valid.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim blnRet As Boolean
        blnRet = Fun_ValidarTodosDados()
        If Not blnRet Then
            MsgBox("Wrong data! It is not possible to continue.", MsgBoxStyle.Critical)
        Else
            Call Sub_SaveIPtoDB(txtIPAddress.Text, txtMask.Text)
            Me.Close()
        End If


    End Sub
#End Region

#Region "Dados Gerais - Validações"
    ''' <summary>
    ''' Checks the IP address (mode 0) and mask (mode 1). Each invalid box is reset to
    ''' fstrIPAddressC or fstrMaskC. The message lists the failures; with both invalid it reads
    ''' "Invalid values for: IP Address, Mask". Any exception makes the result False.
    ''' </summary>
    Private Function Fun_ValidarTodosDados() As Boolean
        Try
            ' The function-name variable holds the result; it stays True unless a check fails.
            Fun_ValidarTodosDados = True
            Dim blnIPValido As Boolean = False
            Dim blnMaskValido As Boolean = False
            Dim strMsgErr As String = ""

            strMsgErr = "Invalid values for: "

            blnIPValido = IsValidIPAddress(txtIPAddress.Text, 0)
            If Not blnIPValido Then
                txtIPAddress.Text = fstrIPAddressC
                strMsgErr = strMsgErr & "IP Address"
            End If

            blnMaskValido = IsValidIPAddress(txtMask.Text, 1)
            If Not blnMaskValido Then
                txtMask.Text = fstrMaskC
                strMsgErr = strMsgErr & ", Mask"
            End If

            If (Not blnIPValido) Or (Not blnMaskValido) Then
                MsgBox(strMsgErr, MsgBoxStyle.Critical)
                Fun_ValidarTodosDados = False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function
    Public Function IsValidIPAddress(ByVal strIPAddress As String, ByVal pintMac As Integer) As Boolean
        Dim aStrDigitos
        Dim intX As Integer

        Dim intCount As Integer = 0

        On Error GoTo BadAddress

        aStrDigitos = Split(strIPAddress, ".")

        If IsArray(aStrDigitos) Then
            ' Last char can't be a period
            If pintMac = 0 Then
                ' The string is compared with the number 0 after conversion; an empty last part,
                ' as in "1.2.3.", can't convert and also lands in BadAddress.
                If aStrDigitos(UBound(aStrDigitos)) = 0 Then
                    IsValidIPAddress = False
                    Exit Function
                End If
            End If
            For intX = LBound(aStrDigitos) To UBound(aStrDigitos)
                intCount = intCount + 1
                ' Used only for its conversion check; the converted value is never read.
                aStrDigitos(intX) = CByte(aStrDigitos(intX))
            Next

            If intCount = 4 Then
                IsValidIPAddress = True
                Exit Function
            End If
        Else
BadAddress:
            IsValidIPAddress = False
            Exit Function
        End If

    End Function
#End Region

#End Region

#Region "Tab Comm"


    ''' <summary>
    ''' After saving, the address is read back from the database, so gstrENIP and txtIPAtual show
    ''' what was stored rather than the raw box text.
    ''' </summary>
    Private Sub cmdComSettApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComSettApply.Click

        If Not Fun_ValidarTodosDados() Then Exit Sub
        Call Sub_SaveIPtoDB(txtIPAddress.Text, txtMask.Text)
        Dim strIPAddress As String = ""
        Dim strNetMask As String = ""
        Call Sub_GeIPfromDB(strIPAddress, strNetMask)
        gstrENIP = strIPAddress
        txtIPAtual.Text = strIPAddress

    End Sub

#End Region


    ''' <summary>
    ''' Refused while gblnBaixarArquivoWED701 is set. When the online bit is set, the command is
    ''' only queued in gAsyncCmmdSend rather than sent here. When offline, FunBlnDwlConfigRegras
    ''' runs at once on the UI thread.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lClngOnLineIndex As Long = 0
        If gblnBaixarArquivoWED701 Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Masks out the online bit, so other bits of gintOnLineStatus don't affect the test.
        If (gintOnLineStatus And _ONLINE_STATUS_ON) = _ONLINE_STATUS_ON Then
            '*** Ativar Disponibilidade para Baixar Arquivos para memória Remota  *************
            Application.UseWaitCursor = True

            Dim lintByteSizeOffLinewrites As Integer = 0
            Dim lstrBufferOut As String = ""

            ' Grows the queue by one element, e.g. a queue with UBound 0 gets the new entry at
            ' index 1.
            lClngOnLineIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lClngOnLineIndex)
            gAsyncCmmdSend(lClngOnLineIndex).Buffer = CStr(1)
            gAsyncCmmdSend(lClngOnLineIndex).TimeOut = 1000
            gAsyncCmmdSend(lClngOnLineIndex).CommandIndex = 612

        Else

            Application.UseWaitCursor = True

            ' The result is stored but not checked; failures are reported inside the function
            ' itself.
            Dim lblnDwlOK As Boolean = FunBlnDwlConfigRegras()


            Application.UseWaitCursor = False

        End If
    End Sub


#Region "Tab Dwl - Config. Regras"
#Region "Tab Dwl - Config. Regras - Load"
#End Region

#Region "Tab Dwl - Config. Regras - Button's"
#Region "Tab Dwl - Config. Regras - Função Download"
    ''' <summary>
    ''' Runs the full offline download: clear icons, validate the address, reject repeated name
    ''' prefixes, save the open frmWED701_Config rule, then build and send one command for each
    ''' checked rule. The early Exit Function paths return False, because the function-name variable
    ''' is never assigned. Only the final Return lines pass lblnResp out.
    ''' </summary>
    Public Function FunBlnDwlConfigRegras() As Boolean
        Dim lblnResp As Boolean = False

        Sub_CleanPicDwl()

        Dim lblnRet As Boolean = Fun_ValidarTodosDados()
        If Not lblnRet Then
            MsgBox("Wrong data! It is not possible to continue.", MsgBoxStyle.Critical)
            Application.UseWaitCursor = False
            Exit Function
        End If

        Dim lintCanal As Integer = 0
        ' Must run before any command is sent, since the device gets only the prefix before "_",
        ' and two rules with the same prefix would send the same name.
        Dim lblnNomeRepetido = FunBlnCheckRepNomeArquivo()

        If lblnNomeRepetido Then
            MsgBox("Existem nomes de arquivos repetidos. Este download não pode continuar. Por favor escolha outro nome para as regras repetidas!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Application.UseWaitCursor = False
            Exit Function
        End If

        Me.cmdDownload.Enabled = False

        ' If the config form is open, its current rule is saved first so the rows read below
        ' include its latest edits.
        If MGE_CheckIsFormOpened("frmWED701_Config") Then
            Dim lintRegSalvar As Integer = frmWED701_Config.fintCanal

            lblnRet = frmWED701_Config.FunBlnSalvarBDDadosCanal(CShort(lintRegSalvar))
            If Not lblnRet Then
                MsgBox("Não foi possível salvar os dados da Regra: " & CStr(lintRegSalvar) & ". Download abortado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            End If

            ' The button is enabled again here, although the download below still runs.
            Me.cmdDownload.Enabled = True

        End If

        Dim intTmp As Integer = 0
        Dim strTabela As String = ""
        ' Only strTabela is used, to name the "_Config" table.
        Call Sub_GetIDandNomeEqui(intTmp, strTabela)

        Dim intID As Integer = 0
        Dim intFuncao As Integer = 0
        Dim intFormatacao As Integer = 0
        Dim intFifo As Integer = 0
        Dim intEndInicial As Integer = 0
        Dim intEndAtual As Integer = 0
        Dim intEndFinal As Integer = 0
        Dim intIntervalo As Integer = 0
        Dim intMath As Integer = 0
        Dim intMedia As Integer = 0
        Dim dtData_Inicial As Date
        Dim dtHora_Inicial As Date
        Dim dtData_Final As Date
        Dim dtHora_Final As Date

        Dim strNomeArquivo As String = ""
        Dim strID As String = ""
        Dim strEndIni As String = ""
        Dim strEndAtual As String = ""
        Dim strEndFin As String = ""
        Dim strInterv As String = ""
        Dim lstrHrFinHr As String = ""
        Dim lstrHrFinMin As String = ""
        Dim lstrDtFinY As String = ""
        Dim lstrDtFinM As String = ""
        Dim lstrDtFinD As String = ""
        Dim strChannel As String = ""
        Dim lngCountPorcentagem As Long = 0
        Dim intX As Integer = 1
        Dim intY As Integer = 0

        lblnResp = True
        ' The bar counts all four rules, checked or not, so its value goes 1, 2, 3, 4.
        progBar.Maximum = CInt(4)
        For lintCanal = 1 To CInt(4)
            '***  atualiza Barra de progresso --------------------
            progBar.Visible = True
            lngCountPorcentagem = lngCountPorcentagem + 1
            progBar.Value = CInt(lngCountPorcentagem)

            If fchkRegrasDwl(lintCanal - 1).Checked Then

                'Recupera os dados do banco de dados

                '*****************************************************************
                'Command DL200 CONF1 band id start end int form method fifo [nome]
                '            N    N    N   N N N N         N    N    N      N
                '*****************************************************************

                '*** Gerar comando para pegar os dados para envio ***
                Dim strSQL As String = "SELECT * FROM " & strTabela & "_Config " _
                                     & "WHERE Regra = " & CStr(lintCanal) & " ;"

                ' All these variables are declared outside the loop, so they are reset here for
                ' each checked rule before the row is read.
                intID = 0
                intEndInicial = 0
                intFuncao = 0
                intFormatacao = 0
                intFifo = 0
                intEndFinal = 0
                intIntervalo = 0
                intMath = 0
                intMedia = 0
                dtData_Inicial = Nothing
                dtHora_Inicial = Nothing
                dtData_Final = Nothing
                dtHora_Final = Nothing
                strNomeArquivo = ""
                ' A missing row leaves every value at the reset defaults above; each field is also
                ' read only when not NULL.
                Dim rcsTmp As DAO.Recordset = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rcsTmp.EOF Then
                    '*** ID ***
                    If Not rcsTmp.Fields("ID").Value Is DBNull.Value Then
                        intID = CInt(rcsTmp.Fields("ID").Value)
                    End If

                    '*** EndInicial ***
                    If Not rcsTmp.Fields("EndInicial").Value Is DBNull.Value Then
                        intEndInicial = CInt(rcsTmp.Fields("EndInicial").Value)
                    End If

                    '*** Função ***
                    If Not rcsTmp.Fields("Funcao").Value Is DBNull.Value Then
                        intFuncao = CInt(rcsTmp.Fields("Funcao").Value)
                    End If

                    '*** Formatação ***
                    If Not rcsTmp.Fields("Formatacao").Value Is DBNull.Value Then
                        intFormatacao = CInt(rcsTmp.Fields("Formatacao").Value)
                    End If

                    '*** Fifo ***
                    If Not rcsTmp.Fields("Fifo").Value Is DBNull.Value Then
                        intFifo = CInt(rcsTmp.Fields("Fifo").Value)
                    End If

                    '*** EndFinal ***
                    If Not rcsTmp.Fields("EndFinal").Value Is DBNull.Value Then
                        intEndFinal = CInt(rcsTmp.Fields("EndFinal").Value)
                    End If

                    '*** Intervalo ***
                    If Not rcsTmp.Fields("Intervalo").Value Is DBNull.Value Then
                        intIntervalo = CInt(rcsTmp.Fields("Intervalo").Value)
                    End If

                    '*** Math ***
                    If Not rcsTmp.Fields("Math").Value Is DBNull.Value Then
                        intMath = CInt(rcsTmp.Fields("Math").Value)
                    End If

                    '*** Media ***
                    If Not rcsTmp.Fields("Media").Value Is DBNull.Value Then
                        intMedia = CInt(rcsTmp.Fields("Media").Value)
                    End If

                    '*** Data_Inicial ***
                    If Not rcsTmp.Fields("Data_Inicial").Value Is DBNull.Value Then
                        dtData_Inicial = CDate(rcsTmp.Fields("Data_Inicial").Value)
                    End If

                    '*** Hora_Inicial ***
                    If Not rcsTmp.Fields("Hora_Inicial").Value Is DBNull.Value Then
                        dtHora_Inicial = CDate(rcsTmp.Fields("Hora_Inicial").Value)
                    End If

                    '*** Data_Final ***
                    If Not rcsTmp.Fields("Data_Final").Value Is DBNull.Value Then
                        dtData_Final = CDate(rcsTmp.Fields("Data_Final").Value)
                    End If

                    '*** Hora_Final ***
                    If Not rcsTmp.Fields("Hora_Final").Value Is DBNull.Value Then
                        dtHora_Final = CDate(rcsTmp.Fields("Hora_Final").Value)
                    End If

                    If Not rcsTmp.Fields("NomeArquivo").Value Is DBNull.Value Then
                        strNomeArquivo = CStr(rcsTmp.Fields("NomeArquivo").Value)
                    End If

                End If
                rcsTmp.Close()

                '----------------------------------------
                'Prepara para a criação da string do comando
                strEndIni = intEndInicial.ToString
                ' Left-pads to three digits; the loop runs 3 - length times, e.g. 5 becomes "005",
                ' and a value of three or more digits runs zero times and is unchanged.
                For intX = 1 To 3 - intEndInicial.ToString.Length
                    strEndIni = "0" & strEndIni
                Next

                strEndFin = intEndFinal.ToString
                For intX = 1 To 3 - intEndFinal.ToString.Length
                    strEndFin = "0" & strEndFin
                Next

                strInterv = intIntervalo.ToString
                For intX = 1 To 3 - intIntervalo.ToString.Length
                    strInterv = "0" & strInterv
                Next

                strID = intID.ToString
                For intX = 1 To 3 - intID.ToString.Length
                    strID = "0" & strID
                Next

                'pega os dados de data e horas
                Dim iDtDtIniMTmp As Integer = Month(dtData_Inicial)
                Dim iDtDtIniDay As Integer = dtData_Inicial.Day
                Dim iDtHrIniHr As Integer = Hour(dtHora_Inicial)
                Dim iDtHrIniMin As Integer = Minute(dtHora_Inicial)

                Dim iDtYear As Int64 = Year(dtData_Inicial)
                'Antes de Y2K - p/depois fazer automático
                If iDtYear < 100 Then iDtYear = iDtYear + 2000

                Dim lstrHrIniHr, lstrHrIniMin, lstrDtIniD, lstrDtIniM, lstrDtIniY As String
                'Acerta hora
                lstrHrIniHr = iDtHrIniHr.ToString
                ' Two-digit padding, e.g. hour 9 becomes "09"; minutes, day and month are handled
                ' the same way below.
                For intX = 1 To 2 - iDtHrIniHr.ToString.Length
                    lstrHrIniHr = "0" & lstrHrIniHr
                Next

                lstrHrIniMin = iDtHrIniMin.ToString
                For intX = 1 To 2 - iDtHrIniMin.ToString.Length
                    lstrHrIniMin = "0" & lstrHrIniMin
                Next

                'Acerta Data
                lstrDtIniD = iDtDtIniDay.ToString
                For intX = 1 To 2 - iDtDtIniDay.ToString.Length
                    lstrDtIniD = "0" & lstrDtIniD
                Next
                lstrDtIniM = iDtDtIniMTmp.ToString
                For intX = 1 To 2 - iDtDtIniMTmp.ToString.Length
                    lstrDtIniM = "0" & lstrDtIniM
                Next

                lstrDtIniY = iDtYear.ToString
                ' Years are padded to four digits; after the shift above they are at least 100.
                For intX = 1 To 4 - iDtYear.ToString.Length
                    lstrDtIniY = "0" & lstrDtIniY
                Next

                'Acerta Data Fin
                '"dia/mes/ano hr:min" 
                Dim iDtDtFinMTmp As Integer = Month(dtData_Final)
                Dim iDtDtFinDay As Integer = dtData_Final.Day
                Dim iDtHrFinHr As Integer = Hour(dtHora_Final)
                Dim iDtHrFinMin As Integer = Minute(dtHora_Final)

                Dim iDtYearF As Int64 = Year(dtData_Final)
                'Antes de Y2K - p/depois fazer automático
                If iDtYearF < 100 Then iDtYearF = iDtYearF + 2000

                'Acerta hora
                lstrHrFinHr = iDtHrFinHr.ToString
                For intX = 1 To 2 - iDtHrFinHr.ToString.Length
                    lstrHrFinHr = "0" & lstrHrFinHr
                Next

                lstrHrFinMin = iDtHrFinMin.ToString
                For intX = 1 To 2 - iDtHrFinMin.ToString.Length
                    lstrHrFinMin = "0" & lstrHrFinMin
                Next

                'Acerta Data
                lstrDtFinD = iDtDtFinDay.ToString
                For intX = 1 To 2 - iDtDtFinDay.ToString.Length
                    lstrDtFinD = "0" & lstrDtFinD
                Next
                lstrDtFinM = iDtDtFinMTmp.ToString
                For intX = 1 To 2 - iDtDtFinMTmp.ToString.Length
                    lstrDtFinM = "0" & lstrDtFinM
                Next

                lstrDtFinY = iDtYearF.ToString
                For intX = 1 To 4 - iDtYearF.ToString.Length
                    lstrDtFinY = "0" & lstrDtFinY
                Next

                'Media
                Dim lstrMedia As String = intMedia.ToString
                ' Media is sent with two digits, e.g. 3 becomes "03".
                For intX = 1 To 2 - intMedia.ToString.Length
                    lstrMedia = "0" & lstrMedia
                Next

                Dim sTmp() As String
                ' Keeps only the text before the first underscore, the same prefix
                ' FunStrPrefixoNome gives for the duplicate check.
                If strNomeArquivo.Contains("_") Then
                    sTmp = strNomeArquivo.Split("_"c)
                    strNomeArquivo = sTmp(0)
                End If


                Dim lstrBufferOut As String = ""

                'DL200 CONF1 band id start end int form method fifo [nome]
                lstrBufferOut = "DL200 CONF" & CStr(lintCanal) & " " & strID & " " _
                              & strEndIni & " " & strEndFin & " " _
                              & strInterv & " " _
                              & lstrHrFinHr & " " & lstrHrFinMin & " " & lstrDtFinD & " " & lstrDtFinM & " " & lstrDtFinY & " " _
                              & intFuncao.ToString & " " & intFormatacao.ToString & " " & intFifo.ToString & " " & intMath.ToString & " " _
                              & lstrHrIniHr & " " & lstrHrIniMin & " " & lstrDtIniD & " " & lstrDtIniM & " " & lstrDtIniY & " " _
                              & lstrMedia & " " & strNomeArquivo

                'Assign TCP IP add and Port
                Dim lstrIPAddress As String = ""
                Dim lstrNetMask As String = ""
                ' The address is read again for each rule, so the stored value is used even if it
                ' changed while this form was open.
                Call Sub_GeIPfromDB(lstrIPAddress, lstrNetMask)
                gstrENIP = lstrIPAddress
                gintENPort = 6342

                Dim lintBaudRate As Short = 0

                ' 100 is passed as the fourth argument of the send call, and 100 again as its
                ' last.
                lintBaudRate = CShort(100)

                Me.lblMsgDwlRegras.Visible = True
                Me.lblMsgDwlRegras.Text = "Transferindo regra " & CStr(lintCanal)

                Dim SBuffer As String = CStr(0)

                For intX = 1 To CInt(gbytNumRetrans) + 1

                    SBuffer = Nothing
                    sub_RxTxImg(False) 'Ligar Led de TX

                    'Função que envia e verifica se a resposta é a esperada.
                    If Not MCO_FunboolEnvRecDado(CByte(intX), lstrBufferOut, SBuffer, lintBaudRate, False, 100) Then
                        MsgBox("Erro transferido regras. Download abortado!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Application.UseWaitCursor = False
                        Me.lblMsgDwlRegras.Text = ""
                        Me.lblMsgDwlRegras.Visible = False
                        progBar.Visible = False
                        Me.cmdDownload.Enabled = True

                        Exit Function
                    End If

                    'Testar resposta
                    If lstrBufferOut = SBuffer Then
                        Sub_ControlPicDwlRegras(lintCanal, True)
                        Exit For
                    Else
                        ' This reply gets its own message, but the attempt still counts as a
                        ' failure and the loop retries.
                        If SBuffer = "Change File Name." Then
                            MsgBox("O parâmetro Encriptar associado a esta regra foi alterado. Para que o download da regra seja concluído é necessário alterar o nome do arquivo ou modificar o parâmetro Encriptar." & CStr(lintCanal) & vbLf & vbCr & "Transferência não concluída!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                        End If

                        ' After the last attempt, both buffers are logged and the rule's error
                        ' icon is shown. The outer loop then goes on to the next checked rule, and
                        ' lblnResp stays False for the final result.
                        If intX > gbytNumRetrans Then
                            MsgBox("Não foi possível concluir o envio da regra: " & CStr(lintCanal) & vbLf & vbCr & "Transferência não concluída!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

                            frmPrgBar.Close()

                            Application.UseWaitCursor = False

                            frmMain.sbStatusBar_Panel3.Visible = False

                            Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(lstrBufferOut))
                            Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(SBuffer))

                            Sub_ControlPicDwlRegras(lintCanal, False)
                            lblnResp = False
                        End If

                    End If

                Next
            End If

        Next

        ' Any rule that used up its retries makes the whole run return False without going online.
        If Not lblnResp Then
            Me.lblMsgDwlRegras.Text = ""
            progBar.Visible = False
            Me.cmdDownload.Enabled = True
            Application.UseWaitCursor = False
            Return lblnResp
        End If

        lblMsgDwlRegras.Text = "Último download de regras: " & VB.Now
        progBar.Visible = False
        Me.cmdDownload.Enabled = True
        ' Both status bits are added with Or, leaving any other bits already set in place.
        gintOnLineStatus = gintOnLineStatus Or _ONLINE_STATUS_ON
        gintOnLineStatus = gintOnLineStatus Or _ONLINE_STATUS_WFT
        frmMain.sbarLbl_Rx.Visible = True
        frmMain.sbarLbl_Tx.Visible = True
        ' Empties the command queue to a single element before going online, so the next queued
        ' command in cmdDownload_Click lands at index 1.
        ReDim gAsyncCmmdSend(0)
        frmMain.Sub_GoOnline()


        Application.UseWaitCursor = False

        Return lblnResp
    End Function

#End Region

#Region "Tab Dwl - Config. Regras - Função Upload"

#End Region

#End Region

#End Region

#Region "SckUDP"
    ''' <summary>
    ''' Both socket handlers have empty bodies; connect and data-arrival events do nothing in this
    ''' form.
    ''' </summary>
    Private Sub SckUDP_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles SckUDP.ConnectEvent
    End Sub
    Private Sub SckUDP_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent)
    End Sub
#End Region

End Class
