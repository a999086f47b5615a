' Configures the calibration form for whichever equipment model and firmware the device reports,
' and runs single calibration exchanges with that device. InicializaTipoDM first hides every
' model-specific tab and channel box. It then asks Mod_Comm for the equipment type and firmware
' version and re-enables only the tabs, channel boxes and grid rows that match them. The two
' FunBln_ functions each send one prepared command frame, check the reply's length, CRC and NAK
' code, and decode the payload into ByRef outputs, showing a progress display while they wait.
' Both return False on any failure and True only after a good reply has been decoded.
Option Compare Text

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ' *******************************************************************************
    ' * Sub: InicializaTipoDM
    ' ********************************************************************************
    ' * Abstract:
    ' *   Inicializa o form de configuração conforme o tipo de equipamento (dignósticos ou
    ' *   registrador
    ' *
    ' ********************************************************************************
    Private Sub InicializaTipoDM()
        ' These are filled by the firmware query further down. Only intMajor and intMinor take
        ' part in the feature checks.
        Dim intMajor As Integer
        Dim intMinor As Integer
        Dim intRevision As Integer


        '*** INITIAL CONFIG ***

        Me.Size = New System.Drawing.Size(802, 600)

        ' Every model-specific tab is detached first, so a tab shows only if the matching case
        ' below adds it back. Tabs then appear in the order a case adds them. For an equipment
        ' type other than 1, 2, 5 or 6, no tab returns, every channel box stays hidden and only
        ' the column-sorting step at the end runs.
        tabCalibracao.TabPages.Remove(Me.tabGeral)
        tabCalibracao.TabPages.Remove(Me.tabPT100)
        tabCalibracao.TabPages.Remove(Me.tabChangeWUI211)
        tabCalibracao.TabPages.Remove(Me.tabCorrente)
        tabCalibracao.TabPages.Remove(Me.tabPT100_1)
        tabCalibracao.TabPages.Remove(Me.tabRTD)

        Dim intEquipType As Integer = 0
        Dim strEquipNameDef As String = ""

        ' intEquipType and strEquipNameDef are filled by reference. The type chooses the Select
        ' Case branch below; the name isn't used in this method.
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquipType, strEquipNameDef)

        Dim shtNumTabs As Short = tabCalibracao.TabPages.Count
        Dim X As Short = 0

        'CARREGA ARRAY COM FRAMES DE ESCALA
        'Declara Array de GroupBox
        ReDim fArraygbBoxPT100(15)
        ' ReDim(15) gives 16 slots, indices 0 to 15, so channel n sits at index n-1. Each case
        ' later shows either the first 10 boxes or all 16.
        fArraygbBoxPT100(0) = Me.gbCorrPT100mAC1
        fArraygbBoxPT100(1) = Me.gbCorrPT100mAC2
        fArraygbBoxPT100(2) = Me.gbCorrPT100mAC3
        fArraygbBoxPT100(3) = Me.gbCorrPT100mAC4
        fArraygbBoxPT100(4) = Me.gbCorrPT100mAC5
        fArraygbBoxPT100(5) = Me.gbCorrPT100mAC6
        fArraygbBoxPT100(6) = Me.gbCorrPT100mAC7
        fArraygbBoxPT100(7) = Me.gbCorrPT100mAC8
        fArraygbBoxPT100(8) = Me.gbCorrPT100mAC9
        fArraygbBoxPT100(9) = Me.gbCorrPT100mAC10
        fArraygbBoxPT100(10) = Me.gbCorrPT100mAC11
        fArraygbBoxPT100(11) = Me.gbCorrPT100mAC12
        fArraygbBoxPT100(12) = Me.gbCorrPT100mAC13
        fArraygbBoxPT100(13) = Me.gbCorrPT100mAC14
        fArraygbBoxPT100(14) = Me.gbCorrPT100mAC15
        fArraygbBoxPT100(15) = Me.gbCorrPT100mAC16
        'esconde escala
        For X = 0 To fArraygbBoxPT100.Length - 1
            ' Every box starts hidden, so a 10-channel model that shows only indices 0–9 leaves
            ' the boxes for channels 11–16 off.
            fArraygbBoxPT100(X).Visible = False
        Next X

        ReDim fArraygbBoxCorrente(15)
        ' This list runs in step with the PT100 list, one current-scale box per channel at the
        ' same index. The show loops in each case treat both lists the same way.
        fArraygbBoxCorrente(0) = Me.gbEscalaCorrente20mV_C1
        fArraygbBoxCorrente(1) = Me.gbEscalaCorrente20mV_C2
        fArraygbBoxCorrente(2) = Me.gbEscalaCorrente20mV_C3
        fArraygbBoxCorrente(3) = Me.gbEscalaCorrente20mV_C4
        fArraygbBoxCorrente(4) = Me.gbEscalaCorrente20mV_C5
        fArraygbBoxCorrente(5) = Me.gbEscalaCorrente20mV_C6
        fArraygbBoxCorrente(6) = Me.gbEscalaCorrente20mV_C7
        fArraygbBoxCorrente(7) = Me.gbEscalaCorrente20mV_C8
        fArraygbBoxCorrente(8) = Me.gbEscalaCorrente20mV_C9
        fArraygbBoxCorrente(9) = Me.gbEscalaCorrente20mV_C10
        fArraygbBoxCorrente(10) = Me.gbEscalaCorrente20mV_C11
        fArraygbBoxCorrente(11) = Me.gbEscalaCorrente20mV_C12
        fArraygbBoxCorrente(12) = Me.gbEscalaCorrente20mV_C13
        fArraygbBoxCorrente(13) = Me.gbEscalaCorrente20mV_C14
        fArraygbBoxCorrente(14) = Me.gbEscalaCorrente20mV_C15
        fArraygbBoxCorrente(15) = Me.gbEscalaCorrente20mV_C16
        'esconde escala
        For X = 0 To fArraygbBoxCorrente.Length - 1
            fArraygbBoxCorrente(X).Visible = False
        Next X

        'pega versão firmware
        intMajor = 0
        intMinor = 0
        intRevision = 0
        ' The zeros set just above stay in place if this call doesn't write them, and then every
        ' version check below takes the old-firmware path.
        Call Mod_Comm.MDC_SubGetFirmwareMajorMinorRevision(intMajor, intMinor, intRevision)

        ' Case 1 is a 10-channel model with 44/88/176 mV scales. Cases 2 and 5 have 16 channels,
        ' and case 6 has 10 channels; both use 35/75/150 mV scales.
        Select Case intEquipType

            Case 1
                ' The title comes from the string table at index 236 plus the language offset in
                ' gintLanguage, followed by a fixed model tag.
                Me.Text = GetStrings(236 + Mod_General.gintLanguage) & " WUI211/V1"
                ' The Remove before each Add keeps a page from being attached twice. Because every
                ' page was detached at the start, Add puts the page at the end, so these lines set
                ' the tab order.
                tabCalibracao.TabPages.Remove(Me.tabGeral)
                tabCalibracao.TabPages.Add(Me.tabGeral)
                tabGeral.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(Me.tabPT100)
                tabCalibracao.TabPages.Add(Me.tabPT100)
                tabPT100.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(Me.tabChangeWUI211)
                tabCalibracao.TabPages.Add(Me.tabChangeWUI211)
                tabChangeWUI211.UseWaitCursor = False

                ' Only this model uses the 44/88/176 mV captions. The later cases overwrite the
                ' same group boxes with 35/75/150 mV.
                gbEscala44mV.Text = "Escala 44mV"
                gbEscala88mV.Text = "Escala 88mV"
                gbEscala176mv.Text = "Escala 176mV"

                'show 1-10  hide 11 - 16
                gbEscalaCorrente20mV.Visible = True
                gbTemp.Visible = False


                'mostra escala
                For X = 0 To 9
                    ' Only indices 0–9 (channels 1 to 10) are made visible. Indices 10–15 keep the
                    ' hidden state set by the earlier loop.
                    fArraygbBoxPT100(X).Visible = True
                Next X

                'mostra escala
                For X = 0 To 9
                    fArraygbBoxCorrente(X).Visible = True
                Next X

                'CARREGA COLUNAS
                Dim strDisplay() As String
                ' Each row is the label "Canal n" plus an empty second cell. A row is added only
                ' while the grid's row count differs from 16, so an empty grid ends up with Canal
                ' 1 to Canal 10.
                For X = 1 To 10
                    strDisplay = {"Canal " & X, ""}
                    If Me.dgPT100_Canais.Rows.Count <> 16 Then
                        Me.dgPT100_Canais.Rows.Add(strDisplay)
                    End If

                Next X

                'IF WUI211 then add RTD
                If intMajor > 2 Or (intMajor = 2 And intMinor >= 9) Then
                    'remove pra não duplicar tab
                    tabCalibracao.TabPages.Remove(Me.tabRTD)
                    ' The RTD tab needs firmware 2.9 or later. For example, 2.9 and 3.0 pass,
                    ' while 2.8 and 1.12 fail. Its dgCu10_Canais grid gets the same ten channel
                    ' rows.
                    tabCalibracao.TabPages.Add(Me.tabRTD)
                    tabRTD.UseWaitCursor = False
                    For X = 1 To 10
                        strDisplay = {"Canal " & X, ""}
                        If Me.dgCu10_Canais.Rows.Count <> 16 Then
                            Me.dgCu10_Canais.Rows.Add(strDisplay)
                        End If

                    Next X
                End If

                ' These three labels repeat the scale values of the group captions set above, so
                ' both must change together.
                Me.lbl176_150mV.Text = "176mV"
                Me.lbl88_75mV.Text = "88mV"
                Me.lbl44_35mV.Text = "44mV"


            ' Types 2 and 5 share this branch. They differ only in the analog-output block and the
            ' RTD tab, which are both tested on intEquipType further down.
            Case 2, 5    'WUI211-16 or WUC711-16
                Me.Text = GetStrings(236 + Mod_General.gintLanguage) & " WUI211-16/V2"
                tabCalibracao.TabPages.Remove(Me.tabGeral)
                tabCalibracao.TabPages.Add(Me.tabGeral)
                tabGeral.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(Me.tabCorrente)
                tabCalibracao.TabPages.Add(Me.tabCorrente)
                tabCorrente.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(Me.tabPT100_1)
                tabCalibracao.TabPages.Add(Me.tabPT100_1)
                tabPT100_1.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(Me.tabChangeWUI211)
                tabCalibracao.TabPages.Add(Me.tabChangeWUI211)
                tabChangeWUI211.UseWaitCursor = False

                gbEscala44mV.Text = "Escala 35mV"
                gbEscala88mV.Text = "Escala 75mV"
                gbEscala176mv.Text = "Escala 150mV"

                ' This is the reverse of case 1: the 20 mV current-scale group is hidden and the
                ' temperature group is shown, although type 2 hides gbTemp again below.
                gbEscalaCorrente20mV.Visible = False
                gbTemp.Visible = True

                'mostra escala
                For X = 0 To fArraygbBoxPT100.Length - 1
                    ' All 16 boxes, indices 0 to 15, are made visible for these models.
                    fArraygbBoxPT100(X).Visible = True
                Next X

                'mostra escala
                For X = 0 To fArraygbBoxCorrente.Length - 1
                    fArraygbBoxCorrente(X).Visible = True
                Next X

                'CARREGA COLUNAS 
                Dim strDisplay() As String
                ' fArraygbBoxCorrente.Length is 16, so this adds Canal 1 to Canal 16 and stops
                ' adding once the grid holds 16 rows.
                For X = 1 To fArraygbBoxCorrente.Length
                    strDisplay = {"Canal " & X, ""}
                    If Me.dgPT100_Canais.Rows.Count <> 16 Then
                        Me.dgPT100_Canais.Rows.Add(strDisplay)
                    End If
                Next X


                Me.lbl176_150mV.Text = "150mV"
                Me.lbl88_75mV.Text = "75mV"
                Me.lbl44_35mV.Text = "35mV"


                'pag general (saida analogica, trefad)
                If intEquipType = 2 Or intEquipType = 26 Then
                    'desativa
                    gbSaidaAnalogica.Visible = False
                    ' Within this case the type is 2 or 5. Type 2 ends with gbSaidaAnalogica,
                    ' gbTRefAD and gbTemp hidden, while type 5 takes the Else path and shows all
                    ' three.
                    gbTRefAD.Visible = False
                    gbTemp.Visible = False 'wuc711 não implentado
                Else
                    'ativa
                    gbSaidaAnalogica.Visible = True
                    gbTRefAD.Visible = True
                    gbTemp.Visible = True
                End If

                ' Firmware 2.6 or later (2.6 passes, 2.5 fails) hides the classic current and
                ' line-span controls and enables the WUI211 swap box. It also recaptions the two
                ' PT100 buttons as "Cal" points at 0 °C and 700 °C.
                If intMajor > 2 Or (intMajor = 2 And intMinor >= 6) Then
                    'esconde corre e zero-span clássico
                    gbCurrPT100.Visible = False
                    gbSpanPT100Linha.Visible = False
                    lblPT100_700.Visible = False
                    gbTrocaWUI211.Enabled = True

                    cmdZeroPT100_1.Text = "Cal"
                    gbZeroPT100.Text = "PT100 para 0 ºC"
                    cmdSpanPT100_620mV.Text = "Cal"
                    gbEscalaPT620mV.Text = "PT100 para 700° C"

                    'IF WUI211 then add RTD
                    If intEquipType <> 2 Then
                        ' The RTD tab needs type 5 and firmware 2.9 or later together. Because
                        ' this test sits inside the 2.6 branch, 2.9 is the real floor, and type 2
                        ' never gets the tab.
                        If intMajor > 2 Or (intMajor = 2 And intMinor >= 9) Then
                            'remove pra não duplicar tab
                            tabCalibracao.TabPages.Remove(Me.tabRTD)
                            tabCalibracao.TabPages.Add(Me.tabRTD)
                            tabRTD.UseWaitCursor = False

                            For X = 1 To fArraygbBoxCorrente.Length
                                strDisplay = {"Canal " & X, ""}
                                If Me.dgCu10_Canais.Rows.Count <> 16 Then
                                    Me.dgCu10_Canais.Rows.Add(strDisplay)
                                End If
                            Next X
                        End If
                    End If
                Else 'old firmware
                    ' Older firmware keeps the classic Zero/Span captions and controls and
                    ' disables the WUI211 swap group.
                    gbCurrPT100.Visible = True
                    gbSpanPT100Linha.Visible = True
                    lblPT100_700.Visible = True
                    tabChangeWUI211.Hide()
                    cmdZeroPT100_1.Text = "Zero"
                    gbZeroPT100.Text = "Escala PT-100"
                    cmdSpanPT100_620mV.Text = "Span"
                    gbEscalaPT620mV.Text = "Corrente PT-100 para 700 graus"
                    gbTrocaWUI211.Enabled = False
                End If
                ' The 16-channel option is preselected, matching the 16 rows loaded for these
                ' types.
                optWUI211_16.Checked = True

            ' Case 6 adds the same tab set as types 2 and 5 but, like case 1, uses only 10
            ' channels.
            Case 6
                Me.Text = GetStrings(236 + Mod_General.gintLanguage) & " WUI211/V2"
                tabCalibracao.TabPages.Remove(Me.tabGeral)
                tabCalibracao.TabPages.Add(Me.tabGeral)
                tabGeral.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(Me.tabCorrente)
                tabCalibracao.TabPages.Add(Me.tabCorrente)
                tabCorrente.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(Me.tabPT100_1)
                tabCalibracao.TabPages.Add(Me.tabPT100_1)
                tabPT100_1.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(Me.tabChangeWUI211)
                tabCalibracao.TabPages.Add(Me.tabChangeWUI211)
                tabChangeWUI211.UseWaitCursor = False

                gbEscala44mV.Text = "Escala 35mV"
                gbEscala88mV.Text = "Escala 75mV"
                gbEscala176mv.Text = "Escala 150mV"

                'show 1-10  hide 11 - 16
                gbEscalaCorrente20mV.Visible = False
                gbTemp.Visible = True

                'mostra escala
                For X = 0 To 9
                    fArraygbBoxPT100(X).Visible = True
                Next X

                'mostra escala
                For X = 0 To 9
                    fArraygbBoxCorrente(X).Visible = True
                Next X

                'CARREGA COLUNAS
                Dim strDisplay() As String
                ' As in case 1, this loads Canal 1 to Canal 10, within the same 16-row guard.
                For X = 1 To 10
                    strDisplay = {"Canal " & X, ""}
                    If Me.dgPT100_Canais.Rows.Count <> 16 Then
                        Me.dgPT100_Canais.Rows.Add(strDisplay)
                    End If
                Next X

                Me.lbl176_150mV.Text = "150mV"
                Me.lbl88_75mV.Text = "75mV"
                Me.lbl44_35mV.Text = "35mV"


                ''HABILITA RTD
                If intMajor > 2 Or (intMajor = 2 And intMinor >= 6) Then
                    'esconde corre e zero-span clássico
                    gbCurrPT100.Visible = False
                    gbSpanPT100Linha.Visible = False
                    lblPT100_700.Visible = False
                    gbTrocaWUI211.Enabled = True

                    ' For type 6 both the 0 °C and the 700 °C buttons read Cal.
                    cmdZeroPT100_1.Text = "Cal"
                    gbZeroPT100.Text = "PT100 para 0 ºC"
                    cmdSpanPT100_620mV.Text = "Cal"
                    gbEscalaPT620mV.Text = "PT100 para 700° C"

                    'IF WUI211 then add RTD   PQ? nao checou tipo?
                    If intMajor > 2 Or (intMajor = 2 And intMinor >= 9) Then
                        'remove pra não duplicar tab
                        tabCalibracao.TabPages.Remove(Me.tabRTD)
                        ' This case doesn't test the type, because it is always 6 here. Firmware
                        ' 2.9 or later inside the 2.6 branch decides whether RTD is added, with
                        ' the same ten rows in dgCu10_Canais.
                        tabCalibracao.TabPages.Add(Me.tabRTD)
                        tabRTD.UseWaitCursor = False

                        For X = 1 To 10
                            strDisplay = {"Canal " & X, ""}
                            If Me.dgCu10_Canais.Rows.Count <> 16 Then
                                Me.dgCu10_Canais.Rows.Add(strDisplay)
                            End If
                        Next X
                    End If
                Else
                    ' On older firmware the classic controls return and the swap group is
                    ' disabled, as in the 16-channel branch.
                    gbCurrPT100.Visible = True
                    gbSpanPT100Linha.Visible = True
                    lblPT100_700.Visible = True
                    tabChangeWUI211.Hide()
                    cmdZeroPT100_1.Text = "Zero"
                    gbZeroPT100.Text = "Escala PT-100"
                    gbEscalaPT620mV.Text = "Corrente PT-100 para 700 graus"
                    gbTrocaWUI211.Enabled = False
                End If
                ' The 10-channel option is preselected, matching the ten rows loaded for type 6.
                optWUI211_10.Checked = True

        End Select

        'set sorting none
        Dim objColumnIterator As System.Collections.IEnumerator = Me.dgPT100_Canais.Columns.GetEnumerator
        ' Only dgPT100_Canais columns are made unsortable, so its rows stay in channel order.
        ' dgCu10_Canais keeps its own sort mode. This step runs for every type, including
        ' unmatched ones.
        Dim objColumn As DataGridViewColumn
        While objColumnIterator.MoveNext
            objColumn = objColumnIterator.Current
            objColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        End While


    End Sub
    ''' <summary>
    ''' On load, the current-model box is filled and Save and Reset are disabled; nothing in this
    ''' file enables them again. The width set here, 822, differs from the 802 set in
    ''' InicializaTipoDM, so whichever runs later decides the final size.
    ''' </summary>
    Private Sub frmGeneralCalibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The current equipment text comes from the shared gtypCmdLook record, not from the type
        ' query in InicializaTipoDM.
        txtWUI211_Atual.Text = gtypCmdLook.strTipoEquipamento

        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False

        'define size
        Me.Size = New System.Drawing.Size(822, 600)
    End Sub

    ' *******************************************************************************
    ' * Function: FunBln_WUI211_CalibrarFloat
    ' ********************************************************************************
    Public Function FunBln_WUI211_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        ' This sends the framed command pstrBuffer once and waits up to pintTimeOut for the reply.
        ' Reply bytes 6–9 are decoded as a 4-byte float, multiplied by 1000 and stored in
        ' psngValue. The result is True only when the reply is longer than 2 characters, passes
        ' the CRC check and isn't a NAK.
        Dim bln_PasswordPrompt As Boolean = False
        Dim intContadorTentativas As Integer = 0
        Dim bytByteArray(0 To 3) As Byte
        Dim strBuffer As String = ""
        Dim strFirstBuffer As String = ""
        Dim strBufferTemp As String = ""
        Dim strAsciiZero As String = ""

        ' Setting False first means every Exit Function before the success line reports failure.
        FunBln_WUI211_CalibrarFloat = False

        Application.UseWaitCursor = True

        On Error GoTo ErrHnd

        ' The progress display is set to a single step, range 0 to 1 with value 1, because exactly
        ' one exchange is made.
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Dim llgCounter As Long
        Dim shtByte As Short
        Dim intLen As Integer

        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        llgCounter = 0
        Call sub_RxTxImg(False)
        llgCounter = llgCounter + 1
        Call sub_UpdatePrgBar(llgCounter, False)
        frmMain.sbStatusBar_Panel3.Value = CInt(llgCounter)

        shtByte = 0

        ' The value 9 is passed as the reply length, which matches the last payload position read
        ' below.
        intLen = 9


        strBuffer = ""

        ' The loop body runs once, with intContadorTentativas equal to 1. The later "> 0" test is
        ' therefore always true, and only the Exit For on a good reply skips it.
        For intContadorTentativas = 1 To 1
            '*******************************************
            '*** TRANSMIT COMMAND
            '*******************************************
            If MCO_FunboolEnvRecDado(intContadorTentativas, pstrBuffer, strBuffer, intLen, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < 2 Then 'NOT TCP
                'PORQUE?!
                Application.DoEvents()
            End If

            'CHECK THE CRC CODE 
            MCO_Sub_GeraCRC_TCP_Com(strBuffer)
            'IF GOOD ACK FC, STORE VALUES
            If Len(strBuffer) > 2 Then
                ' The reply is inspected only if it is longer than 2 characters. A shorter reply
                ' skips to the "no character received" message.
                If MCO_funbool_ComparaCRC(strBuffer) = True Then
                    ' Mid$ is 1-based, so this reads the second received character. The value &HC0
                    ' is handled as a NAK and returns False without a message; any other value
                    ' counts as acknowledged.
                    If Asc(Mid$(strBuffer, 2, 1)) <> &HC0S Then 'C0 is a NAK.  Treats all AK as good.
                        ' Characters 6 to 9 go into array slots 0 to 3 in received order.
                        ' FunBln_Convert_4BytesToFloat decides their byte order.
                        bytByteArray(0) = Asc(Mid$(strBuffer, 6, 1))
                        bytByteArray(1) = Asc(Mid$(strBuffer, 7, 1))
                        bytByteArray(2) = Asc(Mid$(strBuffer, 8, 1))
                        bytByteArray(3) = Asc(Mid$(strBuffer, 9, 1))
                        Call FunBln_Convert_4BytesToFloat(bytByteArray, psngValue)

                        ' The decoded value is scaled by 1000; for example, 0.044 becomes 44.
                        psngValue = psngValue * 1000
                        Exit For 'sai do loop

                    ElseIf Asc(Mid$(strBuffer, 2, 1)) = &HC0S Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else 'BAD CRC 
                    ' When the CRC doesn't match, the string-table message at index 106 plus the
                    ' language offset is shown and False is returned.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            'NO CHARACTER RECEIVED FROM COMMAND 
            If intContadorTentativas > 0 Then
                ' This is reached only when the reply has 2 characters or fewer. It shows the
                ' message at index 99 plus the language offset and returns False.
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            '*******************************************
        Next

        ' The success path is reached only through the Exit For after decoding.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WUI211_CalibrarFloat = True
        Application.UseWaitCursor = False

        Exit Function
' Any runtime error only closes the progress display and clears the cursor. No message is shown
' and the result stays False.
ErrHnd:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function
    ' *******************************************************************************
    ' * Function: FunBln_WUI211_WUC711_Calibrar
    ' ********************************************************************************
    Public Function FunBln_WUI211_WUC711_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        ' This makes the same single exchange as FunBln_WUI211_CalibrarFloat but decodes two
        ' 16-bit unsigned values. The first goes to pintBufferIn and the second to pintBufferInAD.
        ' After success it may also pass data to the AD logger.
        Dim bln_PasswordPrompt As Boolean = False
        Dim intContadorTentativas As Integer = 0
        Dim strBuffer As String = ""
        Dim strFirstBuffer As String = ""
        Dim strBufferTemp As String = ""
        Dim strAsciiZero As String = ""

        FunBln_WUI211_WUC711_Calibrar = False

        Application.UseWaitCursor = True

        On Error GoTo ErrHnd

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Dim llgCounter As Long
        Dim shtByte As Short
        Dim intLen As Integer

        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        llgCounter = 0
        Call sub_RxTxImg(False)
        llgCounter = llgCounter + 1
        Call sub_UpdatePrgBar(llgCounter, False)
        frmMain.sbStatusBar_Panel3.Value = CInt(llgCounter)

        shtByte = 0

        intLen = 9


        strBuffer = ""

        For intContadorTentativas = 1 To 1
            '*******************************************
            '*** TRANSMIT COMMAND
            '*******************************************
            If MCO_FunboolEnvRecDado(intContadorTentativas, pstrBuffer, strBuffer, intLen, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < 2 Then 'NOT TCP
                'PORQUE?!
                Application.DoEvents()
            End If

            'CHECK THE CRC CODE 
            MCO_Sub_GeraCRC_TCP_Com(strBuffer)
            'IF GOOD ACK FC, STORE VALUES
            If Len(strBuffer) > 2 Then
                If MCO_funbool_ComparaCRC(strBuffer) = True Then
                    If Asc(Mid$(strBuffer, 2, 1)) <> &HC0S Then 'C0 is a NAK.  Treats all AK as good.
                        ' The high byte comes first, so bytes 0x01 and 0x2C give 1*256+44 = 300.
                        ' Each value ranges from 0 to 65535.
                        pintBufferIn = Asc(Mid$(strBuffer, 6, 1)) * &H100S + Asc(Mid$(strBuffer, 7, 1))
                        pintBufferInAD = Asc(Mid$(strBuffer, 8, 1)) * &H100S + Asc(Mid$(strBuffer, 9, 1))
                        Exit For 'sai do loop

                    ElseIf Asc(Mid$(strBuffer, 2, 1)) = &HC0S Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else 'BAD CRC 
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            'NO CHARACTER RECEIVED FROM COMMAND 
            If intContadorTentativas > 0 Then
                ' As in the float version, this is reached only for replies of 2 characters or
                ' fewer.
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            '*******************************************
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WUI211_WUC711_Calibrar = True
        Application.UseWaitCursor = False

        ' The logger call runs only after success and only when strADLogDBPath is non-empty. The
        ' result is already True at this point.
        If strADLogDBPath <> "" Then passDataADLogger()

        Exit Function
ErrHnd:
        ' Any runtime error lands here. The progress display and wait cursor are cleared and the
        ' error is shown. An error in passDataADLogger comes after a good reply, so True stays.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
    End Function
End Class
