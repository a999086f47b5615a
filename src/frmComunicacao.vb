''' <summary>
''' Lets the user view and edit the settings for a device link, either serial or Ethernet, which are
''' held in shared global variables. On construction the form becomes an MDI child of frmMain, maps
''' the four IP-address boxes into txtENIP and sets which groups are enabled from the online status.
''' Load fills the choice lists, and then Sub_MostrarPrmCom copies the globals into the controls.
''' Activated re-selects the connection option and splits gstrENIP back into the four boxes. Closing
''' through cmdClose runs sub_UpdateCommSetting, which writes the controls back to the globals and
''' frmMain's status bar. cmdEnviar_Click saves the same way, opens the link and sends one or two
''' framed commands to the device, checking each reply.
''' </summary>
Public Class frmComunicacao

    ''' <summary>
    ''' Holds the four octet boxes in address order, at indices 0 to 3. It stays empty until
    ''' Sub_Initialize runs in the constructor, and the save, Activated and KeyPress code all index
    ''' into it.
    ''' </summary>
    Public txtENIP(3) As TextBox


    ''' <summary>
    ''' The order of these steps matters. InitializeComponent creates the controls, the form is then
    ''' parented and frmMain shown, and Sub_Initialize fills txtENIP before any handler that indexes
    ''' it can run; captions are set last.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' 08 dez 04, Set as MDI Child of Main
        Me.MdiParent = frmMain
        frmMain.Show()
        Call Sub_Initialize()
        sub_UpdateLanguage_frmcomunicacao()
    End Sub


    ''' <summary>
    ''' Selecting serial sets the shared connection type to 1 and disables the Ethernet group. The
    ''' four serial combos are re-enabled only when chkPadrao is clear, because that box keeps them
    ''' locked while checked. Unchecking does nothing here, since optEthernet's handler does the
    ''' opposite work.
    ''' </summary>
    Private Sub optRS232_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRS232.CheckedChanged
        If optRS232.Checked Then
            gbytTipoConexao = 1
            gbEthernet.Enabled = False

            If chkPadrao.Checked Then
            Else
                cmbID.Enabled = True
                cmbPort.Enabled = True
                cmbBaudRate.Enabled = True
                cmbParity.Enabled = True
            End If

        Else
            'Do nothing
        End If
    End Sub

    Private Sub gbEquipamento_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbEquipamento.Enter

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBaudRate.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Settings are committed only on this path; closing the form any other way leaves the globals
    ''' unchanged.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Call sub_UpdateCommSetting()
        Me.Close()


    End Sub

    ''' <summary>
    ''' Copies the control values back into the shared globals and refreshes frmMain's status labels
    ''' for connection type and device ID. A conversion error inside the Try shows its text and
    ''' skips the remaining assignments, but frmOnline is still closed afterwards.
    ''' </summary>
    Private Sub sub_UpdateCommSetting()
        Dim llngCnt As Integer
        Dim llngTranslationType As Integer
        Dim fstrENIP As String


        ' trap any Invalid entries
        Try
            ' Parity is saved as the combo's text, which cmdEnviar_Click later compares with EVEN
            ' and ODD.
            gstrParidade = cmbParity.Text
            ' The port is stored as a 1-based number: index 0 (Com1) gives 1, and no selection
            ' (-1) gives 0.
            gstrNumPortaCom = cmbPort.SelectedIndex + 1


            ' The type is taken from the option button, so the stored value always ends up as 1
            ' for serial or 2 for Ethernet.
            If optRS232.Checked Then
                gbytTipoConexao = 1
                frmMain.stBarLblStatusTypeComm.Text = "SERIAL"
            Else
                gbytTipoConexao = 2
                frmMain.stBarLblStatusTypeComm.Text = "ETHERNET"
            End If

            gstrBaudRate = cmbBaudRate.Text

            ' Val reads the leading digits and gives 0 for empty text; for example, "1500" gives
            ' 1500.
            glngTimeOutUser = Val(txtTimeOut.Text)

            ' Load fills cmbID with the items 1 to 255, so a chosen item yields an ID in that
            ' range.
            gbytID = Val(cmbID.Text)
            frmMain.stBarLblStatusIDEquip.Text = GetStrings(CInt(68 + gintLanguage)) & " " & CStr(gbytID)

            gbytNumRetrans = trbTimesOfRetry.Value
            gsngMonitorPeriod = nUDVarredura.Value

            ' The address is rebuilt only for Ethernet and only when all four boxes are non-empty;
            ' otherwise the previous gstrENIP is kept.
            If gbytTipoConexao = 2 Then
                If (Len(txtENIP(0).Text) > 0) Then
                    If (Len(txtENIP(1).Text) > 0) Then
                        If (Len(txtENIP(2).Text) > 0) Then
                            If (Len(txtENIP(3).Text) > 0) Then
                                gstrENIP = Nothing
                                llngCnt = 0
                                While llngCnt <= 3
                                    ' CInt drops leading zeros, so boxes "010", "0", "0", "7"
                                    ' build "10.0.0.7." before the trim. Text that is not numeric
                                    ' throws and lands in the Catch.
                                    gstrENIP = gstrENIP & CInt(txtENIP(llngCnt).Text) & "."
                                    llngCnt = llngCnt + 1
                                End While
                                ' Removes the trailing dot added by the last pass of the loop.
                                gstrENIP = Microsoft.VisualBasic.Left(gstrENIP, Microsoft.VisualBasic.Len(gstrENIP) - 1)
                                ' The Ethernet port is fixed at 502 whenever a complete address is
                                ' saved.
                                gintENPort = 502
                            End If
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' Runs after the Try, so frmOnline is closed on every save, whether or not an error was
        ' caught.
        frmOnline.Close()
    End Sub

    Private Sub frmComunicacao_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus

    End Sub

    ''' <summary>
    ''' Sub_MostrarPrmCom has to run after the lists are filled, because it selects items by index.
    ''' </summary>
    Private Sub frmComunicacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sub_UpdateLanguage_frmcomunicacao()

        Dim clngItens As Integer

        Dim fstrSQL As String
        Dim lrsDados As DAO.Recordset


        ' Fill ComboBoXes with Paramater Information
        For clngItens = 1 To 255
            ' The items are the integers 1 to 255, so an item's index equals the ID minus 1.
            cmbID.Items.Add((clngItens))
        Next clngItens


        For clngItens = 1 To 30
            ' Com1 to Com30 sit at indices 0 to 29, so the index is the port number minus 1.
            cmbPort.Items.Add("Com" & CStr(clngItens))
        Next clngItens
        ' gstrNumPortaCom must be 0 to 30 here; 0 gives -1, which means no selection, and any
        ' value outside that range makes SelectedIndex throw.
        cmbPort.SelectedIndex = (Val(gstrNumPortaCom) - 1)


        ' Fill ComboBoXes with Paramater Information
        fstrSQL = "SELECT * FROM BaudRate ; "
        ' Baud rates come from the Taxa column of the BaudRate table in gdbConst, added in
        ' recordset order; the recordset is closed once it has been read.
        lrsDados = gdbConst.OpenRecordset(fstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not lrsDados.EOF Then
            While Not lrsDados.EOF
                With cmbBaudRate
                    .Items.Add(lrsDados.Fields("Taxa").Value)
                End With
                lrsDados.MoveNext()
            End While
        End If
        lrsDados.Close()

        ' Parity names come from the Paridade table in the same way, and the saved parity text is
        ' later matched against these items.
        fstrSQL = "SELECT * FROM Paridade ; "
        lrsDados = gdbConst.OpenRecordset(fstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not lrsDados.EOF Then
            While Not lrsDados.EOF
                With cmbParity
                    .Items.Add(lrsDados.Fields("Paridade").Value)
                End With
                lrsDados.MoveNext()
            End While
        End If
        lrsDados.Close()


        ' Show current paramaters in C.B.
        Call Sub_MostrarPrmCom()
    End Sub

    ''' <summary>
    ''' Builds txtENIP first, then enables the interface and equipment groups only when bit 0 of
    ''' gintOnLineStatus is clear, so these settings are locked while that bit is set.
    ''' </summary>
    Private Sub Sub_Initialize()

        Dim clngCnt As Integer

        Dim fstrScreenTag As String
        Dim fblnReadAllParam As Boolean

        fstrScreenTag = String.Empty

        ' Create CheckBox Array
        Call BuildCheckBoxCollection()

        ' Disable Communication Section if Comm Active.
        If (gintOnLineStatus And 1) <> 1 Then
            gbInterface.Enabled = True
            gbEquipamento.Enabled = True

            If gobjFileStatus.FileOpened Then
            End If
        Else
            gbInterface.Enabled = False
            gbEquipamento.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each caption is fetched with a fixed base index plus gintLanguage, so one base selects the
    ''' text in the current language. It is called from both the constructor and Load.
    ''' </summary>
    Sub sub_UpdateLanguage_frmcomunicacao()

        ' frmcomunicacao
        Me.Text = GetStrings(58 + gintLanguage)
        tabInterface.Text = GetStrings(59 + gintLanguage)
        tabEquipamento.Text = GetStrings(60 + gintLanguage)
        tabTimeOut.Text = GetStrings(61 + gintLanguage)
        gbInterface.Text = GetStrings(63 + gintLanguage)
        lblENIP.Text = GetStrings(66 + gintLanguage)
        lblENPort.Text = GetStrings(67 + gintLanguage)
        ' Uses the same base, 60, as tabEquipamento, so the group and the tab share one caption.
        gbEquipamento.Text = GetStrings(60 + gintLanguage)
        lblID.Text = GetStrings(68 + gintLanguage)
        lblPortNumber.Text = GetStrings(69 + gintLanguage)
        lblBaudRate.Text = GetStrings(70 + gintLanguage)
        lblParity.Text = GetStrings(71 + gintLanguage)
        lbldefault.Text = GetStrings(72 + gintLanguage)
        gbTimesOfRetry.Text = GetStrings(74 + gintLanguage)
        cmdClose.Text = GetStrings(79 + gintLanguage)
        tabVarredura.Text = GetStrings(38 + gintLanguage)
        lblVarredura.Text = GetStrings(205 + gintLanguage)
        lblPerVarredura.Text = GetStrings(206 + gintLanguage)


    End Sub

    ''' <summary>
    ''' Fills txtENIP with the four IP boxes, first octet at index 0. This order is the octet order
    ''' used when joining and splitting gstrENIP.
    ''' </summary>
    Private Sub BuildCheckBoxCollection()

        txtENIP(0) = txtENIP_1
        txtENIP(1) = txtENIP_2
        txtENIP(2) = txtENIP_3
        txtENIP(3) = txtENIP_4


    End Sub

    ''' <summary>
    ''' Copies the shared globals into the controls, the reverse of sub_UpdateCommSetting. Setting
    ''' the option buttons and chkPadrao fires their CheckedChanged handlers, which set which combos
    ''' are enabled. A checked chkPadrao also overwrites baud rate, ID and parity with its defaults.
    ''' </summary>
    Private Sub Sub_MostrarPrmCom()

        cmbParity.Text = gstrParidade
        cmbPort.SelectedIndex = Val(gstrNumPortaCom) - 1
        If gbytTipoConexao = 1 Then
            optRS232.Checked = True
        Else
            optEthernet.Checked = True
        End If
        cmbBaudRate.Text = gstrBaudRate
        txtTimeOut.Text = CStr(glngTimeOutUser)

        If gblnAjustePadrao = True Then
            chkPadrao.Checked = True
        Else
            chkPadrao.Checked = False
        End If

        ' The trackbar range must include gbytNumRetrans, otherwise setting Value throws.
        trbTimesOfRetry.Value = gbytNumRetrans

        lblTentativas.Text = gbytNumRetrans.ToString()

        ' An ID of 1 selects index 0 (item 1), and an ID of 0 gives -1, which clears the
        ' selection.
        cmbID.SelectedIndex = CInt(gbytID) - 1

        ' The NumericUpDown also throws if the period falls outside its Minimum and Maximum.
        nUDVarredura.Value = CType(gsngMonitorPeriod, Decimal)


    End Sub

    ''' <summary>
    ''' Refuses with a message while polling is active. Otherwise it saves the settings, asks
    ''' Sub_GetIDandNomeEqui for the equipment type, opens the link and sends frames whose content
    ''' depends on that type. Errors after On Error go to L1, which shows a failure message and
    ''' clears the wait cursor.
    ''' </summary>
    Private Sub cmdEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intID As Integer
        Dim intBaudIdx As Integer
        Dim intParityIdx As Integer
        Dim blnErro As Boolean
        Dim intTentativa As Integer
        Dim strResposta As String
        Dim strComando As String
        Dim strMsgErro As String
        Dim intTipoEquip As Integer
        Dim strNomeEquip As String
        Dim intFim As Integer
        Dim intPasso As Integer
        Dim intInicio As Integer

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
        Else
            ' trap any Invalid entries
            On Error GoTo L1
            Call sub_UpdateCommSetting()

            intTipoEquip = 0
            strNomeEquip = ""
            strComando = Nothing
            Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquip)

            ' Parity becomes a framing string with 8 data bits and 1 stop bit. The match ignores
            ' case, and any other text, NONE included, gives N.
            If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
                gstrConfigPorta = "E,8,1"
            ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
                gstrConfigPorta = "O,8,1"
            Else
                gstrConfigPorta = "N,8,1"
            End If

            blnErro = False
            strMsgErro = Nothing
            ' When blnErro comes back True, the message in strMsgErro is shown and nothing is
            ' sent.
            MCO_SubChecaPortaCom(blnErro, strMsgErro)
            If blnErro Then
                MsgBox(strMsgErro, MsgBoxStyle.Critical, gcstPrgExcp)
                Application.UseWaitCursor = False
                Exit Sub
            End If

            ' Types below 2 set up the serial port from baud rate, framing string and port number;
            ' type 2 connects over Ethernet instead.
            If gbytTipoConexao < 2 Then
                MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
                If gblnErrorPortNumber Then
                    Exit Sub
                End If
            ElseIf gbytTipoConexao = 2 Then
                sub_ConnectEneth()
            End If

            Application.UseWaitCursor = True

            ' Types 1, 5 and 6 need the ID, baud and parity values, and type 4 needs the ID and
            ' baud only. A -1 index or an ID of 0 shows a message and stops; types 2 and 3 skip
            ' this check.
            Select Case intTipoEquip
                Case 1, 5, 6
                    If intBaudIdx = -1 Or intParityIdx = -1 Or intID = 0 Then
                        MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Case 2
                Case 3
                Case 4
                    If intBaudIdx = -1 Or intID = 0 Then
                        MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                        Exit Sub
                    End If
            End Select

            strComando = Nothing
            Select Case intTipoEquip
                Case 1, 5, 6
                    ' Each 16-bit value is split high byte first: for 300, 300 \ 256 = 1 and 300
                    ' Mod 256 = 44, which give Chr(1) & Chr(44).
                    strComando = Chr(gbytID) & "" & Chr(intID \ 256) & Chr(intID Mod 256) & Chr(intBaudIdx \ 256) & Chr(intBaudIdx Mod 256) & Chr(intParityIdx \ 256) & Chr(intParityIdx Mod 256)
                Case 2
                Case 3
                Case 4
                    strComando = Chr(gbytID) & "" & Chr(intID \ 256) & Chr(intID Mod 256) & Chr(intBaudIdx \ 256) & Chr(intBaudIdx Mod 256)
            End Select

            intFim = 0
            intPasso = 0
            intInicio = 0
            ' The step range chooses which frames are sent. Types 1, 5 and 6 run step 1 only, and
            ' type 4 runs step 2 then step 3. Any other type gives a range of 0 to 0, for which
            ' the Select below builds no new frame.
            Select Case intTipoEquip
                Case 1, 5, 6
                    intFim = 1
                    intInicio = 1
                Case 2
                Case 3
                Case 4
                    intInicio = 2
                    intFim = 3
            End Select

            For intPasso = intInicio To intFim
                Select Case intPasso
                    Case 1
                        strComando = Chr(gbytID) & "" & Chr(intID \ 256) & Chr(intID Mod 256) & Chr(intBaudIdx \ 256) & Chr(intBaudIdx Mod 256) & Chr(intParityIdx \ 256) & Chr(intParityIdx Mod 256)
                    Case 2
                        ' The step 2 frame is the current device address, then 6, 0 and 26, then
                        ' the ID's high and low bytes.
                        strComando = Chr(gbytID) & Chr(6) & Chr(0) & Chr(26) & Chr(intID \ 256) & Chr(intID Mod 256)
                    Case 3
                        ' Step 3 addresses the frame with intID, the ID carried by step 2, rather
                        ' than gbytID, and carries the baud index's high and low bytes.
                        strComando = Chr(intID) & Chr(6) & Chr(0) & Chr(27) & Chr(intBaudIdx \ 256) & Chr(intBaudIdx Mod 256)
                End Select

                ' With bounds of 1 To 1, the body runs once for each step.
                For intTentativa = 1 To 1
                    strResposta = Nothing
                    ' A False return shows the error message and skips all remaining steps.
                    If Not MCO_FunboolEnvRecDado(CByte(intTentativa), strComando, strResposta, 7, False, 500) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        Exit Sub
                    End If

                    If gbytTipoConexao < 2 Then
                        Application.DoEvents()
                    End If

                    ' The reply is passed to MCO_Sub_GeraCRC_TCP_Com before the length and CRC
                    ' checks below.
                    MCO_Sub_GeraCRC_TCP_Com(strResposta)

                    ' A reply of two characters or fewer skips every check and goes on to the next
                    ' step.
                    If Len(strResposta) > 2 Then
                        If MCO_funbool_ComparaCRC(strResposta) Then
                            ' A second byte of 131 makes the form report the third byte's value
                            ' and stop. Any other value is accepted, and the combos are set to the
                            ' values that were sent.
                            If Asc(Mid(strResposta, 2, 1)) <> 131 Then
                                Select Case intPasso
                                    Case 1
                                        ' Exit For leaves only the retry loop, so the step loop
                                        ' carries on to its next step.
                                        cmbID.SelectedIndex = intID - 1
                                        cmbParity.SelectedIndex = intParityIdx
                                        cmbBaudRate.SelectedIndex = intBaudIdx
                                        Exit For
                                    Case 2
                                    Case 3
                                        cmbID.SelectedIndex = intID - 1
                                        cmbBaudRate.SelectedIndex = intBaudIdx
                                        Exit For
                                End Select
                            ElseIf Asc(Mid(strResposta, 2, 1)) = 131 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strResposta, 3, 1))) & ". " & GetStrings(200 + gintLanguage), MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                Exit Sub
                            End If
                        Else
                            ' A CRC mismatch ends the send with a message.
                            MsgBox(GetStrings(201 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If
                    End If

                    If intTentativa > 1 Then
                        MsgBox(GetStrings(202 + gintLanguage))
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If
                Next intTentativa
            Next intPasso

            Application.UseWaitCursor = False
            Exit Sub

' Reached only through On Error, because the normal path exits just above.
L1:
            MsgBox(GetStrings(202 + gintLanguage))
            Application.UseWaitCursor = False
        End If

    End Sub

    Private Sub tabComunicacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabComunicacao.Click
        Select Case tabComunicacao.SelectedIndex

            Case Is = 0

            Case Is = 1

            Case Is = 2

            Case Is = 3

                If gobjFileStatus.FileOpened Then
                    If (gintOnLineStatus And 1) <> 1 Then
                    Else
                    End If
                Else
                End If
            Case Is = 4

        End Select

    End Sub

    Private Sub tabEquipamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabEquipamento.Click

    End Sub

    Private Sub tabInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabInterface.Click


    End Sub

    Private Sub tabTimeOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabTimeOut.Click

    End Sub

    Private Sub tabParametro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lblENPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblENPort.Click

    End Sub

    Private Sub gbEthernet_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbEthernet.Enter

    End Sub

    Private Sub lblENIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblENIP.Click

    End Sub

    ''' <summary>
    ''' Selecting Ethernet sets the type to 2 and enables the address group. Port, baud rate and
    ''' parity are disabled while the ID stays editable, unless chkPadrao is checked, since it locks
    ''' all four combos.
    ''' </summary>
    Private Sub optEthernet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEthernet.CheckedChanged
        If optEthernet.Checked Then
            gbytTipoConexao = 2
            gbEthernet.Enabled = True

            If chkPadrao.Checked Then
            Else
                cmbID.Enabled = True
                cmbPort.Enabled = False
                cmbBaudRate.Enabled = False
                cmbParity.Enabled = False
            End If
        Else
            'Do nothing
        End If
    End Sub

    Private Sub tabComunicacao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabComunicacao.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Keeps the retry label in step with the trackbar while it is dragged; the value itself is
    ''' read on save.
    ''' </summary>
    Private Sub trbTimesOfRetry_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbTimesOfRetry.Scroll
        lblTentativas.Text = trbTimesOfRetry.Value.ToString()
    End Sub

    ''' <summary>
    ''' Runs on every activation, so switching back to this MDI child refreshes it from the globals.
    ''' While polling is active the whole tab control is disabled. It is re-enabled only when a file
    ''' is open and bit 0 of gintOnLineStatus is clear.
    ''' </summary>
    Private Sub frmComunicacao_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        Dim intCount As Integer
        Dim bytPosPonto As Byte
        Dim strTmpLeft As String
        Dim strTmpRight As String


        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
            tabComunicacao.Enabled = False
        Else
            If gobjFileStatus.FileOpened Then
                If (gintOnLineStatus And 1) <> 1 Then
                    ' Enable Equipment Frame
                    tabComunicacao.Enabled = True
                End If
            End If
        End If


        ' Setting the option fires its CheckedChanged handler, which reapplies the enable states.
        If gbytTipoConexao = 1 Then
            optRS232.Checked = True
        Else
            optEthernet.Checked = True
        End If

        If Len(gstrENIP) > 0 Then
            strTmpLeft = gstrENIP
            intCount = 0
            While intCount <= 3
                If Len(strTmpLeft) > 0 Then

                    bytPosPonto = InStr(1, strTmpLeft, ".", CompareMethod.Text)
                    If (bytPosPonto > 0) Then
                        txtENIP(intCount).Text = Microsoft.VisualBasic.Left(strTmpLeft, bytPosPonto - 1)
                        strTmpLeft = Microsoft.VisualBasic.Right(strTmpLeft, Microsoft.VisualBasic.Len(strTmpLeft) - bytPosPonto)
                    ElseIf intCount = 3 Then
                        txtENIP(intCount).Text = strTmpLeft
                    Else
                        'Do nothing
                    End If

                End If
                intCount += 1
            End While
        End If


    End Sub

    ''' <summary>
    ''' On any kind of close, calls frmMain.sub_AjustaMenuToolBar with mnuComunicacao and True.
    ''' </summary>
    Private Sub frmComunicacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuComunicacao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Shared by the form and the four IP boxes. Only digits (codes 48 to 57) and Backspace (8) get
    ''' through; any other key is replaced with Chr(0) and beeps.
    ''' </summary>
    Private Sub frmComunicacao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress, txtENIP_1.KeyPress, txtENIP_2.KeyPress, txtENIP_3.KeyPress, txtENIP_4.KeyPress

        Dim intKeyPress As Short

        intKeyPress = Asc(e.KeyChar)

        ' Decimal Characters allowed to pass from certain text boxes
        If intKeyPress <> 8 Then
            ' Allow numbers to pass through
            If Not (intKeyPress > 47 And intKeyPress < 58) Then
                ' Default action is to block the keypress
                intKeyPress = 0
                e.KeyChar = Chr(0)
                Beep()
            End If

            Dim fintCounter As Short

            ' Length is checked before the key lands, and even for a blocked key. With two
            ' characters present, the third key still enters the box and the queued Tab then moves
            ' focus, so the first three boxes take three digits each. The last box is cleared once
            ' it holds three, and it restarts with the new key.
            For fintCounter = 0 To (txtENIP.Length() - 1)
                If sender.Equals(txtENIP(fintCounter)) Then

                    If Len(txtENIP(fintCounter).Text) = 2 Then
                        If fintCounter < 3 Then
                            SendKeys.Send("{TAB}")
                        End If
                    ElseIf fintCounter = 3 And Len(txtENIP(fintCounter).Text) = 3 Then
                        txtENIP(fintCounter).Text = String.Empty
                    End If

                End If
            Next
        End If

    End Sub



    Private Sub txtENIP_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtENIP_1.TextChanged

    End Sub

    ''' <summary>
    ''' Checking writes fixed defaults straight to the globals and combos (baud 19200, ID 1, parity
    ''' NONE), keeps the current port and locks all four combos; the status bar ID changes at once,
    ''' before any save. Unchecking unlocks the ID, and for serial also the port, baud and parity
    ''' combos.
    ''' </summary>
    Private Sub chkPadrao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPadrao.CheckedChanged
        If chkPadrao.Checked Then
            gstrBaudRate = "19200"
            cmbBaudRate.Text = (gstrBaudRate)

            gbytID = 1
            frmMain.stBarLblStatusIDEquip.Text = GetStrings(68 + gintLanguage) & " " & CStr(gbytID)
            cmbID.Text = CStr(gbytID)

            gstrParidade = "NONE"
            cmbParity.Text = (gstrParidade)

            cmbPort.SelectedIndex = Val(gstrNumPortaCom) - 1

            cmbID.Enabled = False
            cmbPort.Enabled = False
            cmbBaudRate.Enabled = False
            cmbParity.Enabled = False

            ' Records the choice so that Sub_MostrarPrmCom checks the box again next time.
            gblnAjustePadrao = True
        Else

            If gbytTipoConexao = 2 Then
                cmbID.Enabled = True
                cmbPort.Enabled = False
                cmbBaudRate.Enabled = False
                cmbParity.Enabled = False

                gblnAjustePadrao = False

            Else
                cmbID.Enabled = True
                cmbPort.Enabled = True
                cmbBaudRate.Enabled = True
                cmbParity.Enabled = True

                gblnAjustePadrao = False

            End If


        End If
    End Sub

    Private Sub cmbID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID.SelectedIndexChanged

    End Sub


    Private Sub txtENIP_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtENIP_3.TextChanged

    End Sub

    ''' <summary>
    ''' Uses the same digit and Backspace filter as the IP boxes, without the focus moves, so typed
    ''' input gives Val in sub_UpdateCommSetting only digits to read.
    ''' </summary>
    Private Sub txtTimeOut_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeOut.KeyPress
        Dim intKeyPress As Short

        intKeyPress = Asc(e.KeyChar)

        ' Decimal Characters allowed to pass from certain text boxes
        If intKeyPress <> 8 Then
            ' Allow numbers to pass through
            If Not (intKeyPress > 47 And intKeyPress < 58) Then
                ' Default action is to block the keypress
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTimeOut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeOut.TextChanged

    End Sub

    Private Sub txtENIP_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtENIP_4.TextChanged

    End Sub

    Private Sub chkPadrao_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPadrao.TabIndexChanged

    End Sub
End Class
