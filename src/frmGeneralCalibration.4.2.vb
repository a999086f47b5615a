' Builds and drives the calibration screen, in three parts. One routine fills every caption from
' the localized string table. Another lays the window out for the connected equipment ID and its
' firmware revision: it hides all tab pages and channel group boxes, then re-adds and shows only
' those that device has. The last sends one command to the device and returns the float carried in
' its reply. The layout routine fills two 16-slot group-box arrays that later code can index by
' channel. Both the caption routine and the layout routine write cmdZeroPT100_1, gbZeroPT100 and
' gbEscalaPT620mV, so whichever runs last decides those captions.
Option Explicit On



Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form


#Region "Rotinas de Inicialização Global das Telas"


    '--------------------------------------------------------------------------------------------------
    'PROCEDIMENTO SERVE PARA ATUALIZAR A LINGUAGEM DA TELA
    '--------------------------------------------------------------------------------------------------
    Public Sub Sub_AtualizaLinguafrmGeneralCalibration()
        ' Each caption is looked up at a fixed base index shifted by the current language value in
        ' mod_General.gintLanguage, so changing the language and calling this routine again
        ' relabels the whole screen.
        cmdSalvar.Text = GetStrings(36 + mod_General.gintLanguage)                      'Salvar
        cmdResetCalib.Text = GetStrings(235 + mod_General.gintLanguage)                 'Resetar p/ calibração original
        cmdOk.Text = GetStrings(3 + mod_General.gintLanguage)                           'Ok

        gbCalibracao.Text = GetStrings(236 + mod_General.gintLanguage)                  'Calibração

        tabGeral.Text = GetStrings(237 + mod_General.gintLanguage)                      'Geral
        ' The PT100 tab titles are fixed text and are not looked up, so they read the same in
        ' every language.
        tabPT100.Text = "PT100"                                                         'PT100
        tabCorrente.Text = GetStrings(238 + mod_General.gintLanguage)                   'Corrente
        tabPT100_1.Text = "PT100"                                                       'PT100  
        tabArquivo.Text = GetStrings(239 + mod_General.gintLanguage)                    'Arquivo

        gbEscala.Text = GetStrings(240 + mod_General.gintLanguage)                      'Escala
        gbSaidaAnalogica.Text = GetStrings(241 + mod_General.gintLanguage)              'Saída Analógica
        gbTRefAD.Text = GetStrings(242 + mod_General.gintLanguage)                      'ADC vs T_Ref
        gbTemp.Text = GetStrings(243 + mod_General.gintLanguage)                        'Temp

        ' Base 244 is the scale word used as a prefix; the range or channel suffix is appended as
        ' fixed text and is not translated.
        gbEscalaCorrente20mV.Text = GetStrings(244 + mod_General.gintLanguage) + " Corrente 20mA"            'Escala
        gbEscala5V.Text = GetStrings(244 + mod_General.gintLanguage) + " 5V"            'Escala
        gbEscala10V.Text = GetStrings(244 + mod_General.gintLanguage) + " 10 V"         'Escala
        gbEscalaPT100.Text = GetStrings(244 + mod_General.gintLanguage) + " PT-100"     'Escala
        gbEscalaPT100350mV.Text = GetStrings(244 + mod_General.gintLanguage) + " PT-100 350mV"     'Escala

        ' One current box per channel C1 to C16; how many of them are visible is decided later by
        ' InicializaTipoDM.
        gbCorrPT100mAC1.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C1"    'Corrente
        gbCorrPT100mAC2.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C2"    'Corrente
        gbCorrPT100mAC3.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C3"    'Corrente
        gbCorrPT100mAC4.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C4"    'Corrente
        gbCorrPT100mAC5.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C5"    'Corrente
        gbCorrPT100mAC6.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C6"    'Corrente
        gbCorrPT100mAC7.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C7"    'Corrente 
        gbCorrPT100mAC8.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C8"    'Corrente
        gbCorrPT100mAC9.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C9"    'Corrente
        gbCorrPT100mAC10.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C10"   'Corrente
        gbCorrPT100mAC11.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C11"   'Corrente
        gbCorrPT100mAC12.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C12"   'Corrente
        gbCorrPT100mAC13.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C13"   'Corrente
        gbCorrPT100mAC14.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C14"   'Corrente
        gbCorrPT100mAC15.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C15"   'Corrente
        gbCorrPT100mAC16.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 mA-C16"   'Corrente

        ' These titles join two looked-up words, the scale word at 244 and the current word at
        ' 238, followed by a fixed channel suffix.
        gbEscalaCorrente20mV_C1.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C1"    'Escala          
        gbEscalaCorrente20mV_C2.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C2"    'Escala          
        gbEscalaCorrente20mV_C3.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C3"    'Escala          
        gbEscalaCorrente20mV_C4.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C4"    'Escala          
        gbEscalaCorrente20mV_C5.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C5"    'Escala          
        gbEscalaCorrente20mV_C6.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C6"    'Escala          
        gbEscalaCorrente20mV_C7.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C7"    'Escala          
        gbEscalaCorrente20mV_C8.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C8"    'Escala          
        gbEscalaCorrente20mV_C9.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C9"    'Escala          
        gbEscalaCorrente20mV_C10.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C10"   'Escala       
        gbEscalaCorrente20mV_C11.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C11"   'Escala          
        gbEscalaCorrente20mV_C12.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C12"   'Escala          
        gbEscalaCorrente20mV_C13.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C13"   'Escala          
        gbEscalaCorrente20mV_C14.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C14"   'Escala          
        gbEscalaCorrente20mV_C15.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C15"   'Escala          
        gbEscalaCorrente20mV_C16.Text = GetStrings(244 + mod_General.gintLanguage) + " " + GetStrings(238 + mod_General.gintLanguage) + " 20mA - C16"   'Escala          

        ' The Span buttons keep fixed English text in every language.
        cmdSpanCorrente_20mA_C1.Text = "Span"
        cmdSpanCorrente_20mA_C2.Text = "Span"
        cmdSpanCorrente_20mA_C3.Text = "Span"
        cmdSpanCorrente_20mA_C4.Text = "Span"
        cmdSpanCorrente_20mA_C5.Text = "Span"
        cmdSpanCorrente_20mA_C6.Text = "Span"
        cmdSpanCorrente_20mA_C7.Text = "Span"
        cmdSpanCorrente_20mA_C8.Text = "Span"
        cmdSpanCorrente_20mA_C9.Text = "Span"
        cmdSpanCorrente_20mA_C10.Text = "Span"
        cmdSpanCorrente_20mA_C11.Text = "Span"
        cmdSpanCorrente_20mA_C12.Text = "Span"
        cmdSpanCorrente_20mA_C13.Text = "Span"
        cmdSpanCorrente_20mA_C14.Text = "Span"
        cmdSpanCorrente_20mA_C15.Text = "Span"
        cmdSpanCorrente_20mA_C16.Text = "Span"

        gbZeroPT100.Text = GetStrings(244 + mod_General.gintLanguage) + " PT-100"     'Escala
        ' InicializaTipoDM renames this button and its group to "Cal" and "PT100 para 0 ºC" on
        ' firmware 2.6 or later, so calling this routine afterwards puts the older "Zero" wording
        ' back.
        cmdZeroPT100_1.Text = "Zero"
        gbEscalaPT620mV.Text = GetStrings(244 + mod_General.gintLanguage) + " PT-100 620mV"     'Escala
        gbSpanPT100Linha.Text = GetStrings(244 + mod_General.gintLanguage) + " PT-100 75mV - Linha"     'Escala
        cmdSpanPT100_1_Linha.Text = "Span"

        gbCurrPT100.Text = GetStrings(238 + mod_General.gintLanguage) + " PT-100 para 700 graus"    'Corrente

        cmdCorrentePT100_1.Text = GetStrings(78 + mod_General.gintLanguage)          'Corrente

        'Arquivo
        gbArquivo.Text = GetStrings(245 + mod_General.gintLanguage)          'Arquivo
        cmdAbrir.Text = GetStrings(34 + mod_General.gintLanguage)          'Abrir
        cmdDownload.Text = GetStrings(85 + mod_General.gintLanguage)          'Download
        lblTam.Text = GetStrings(246 + mod_General.gintLanguage) + " (Bytes)"          'Tamanho
        lblArquivoCriado.Text = GetStrings(247 + mod_General.gintLanguage)          'Arquivo criado:
        lblArquivoMod.Text = GetStrings(248 + mod_General.gintLanguage)          'Arquivo modificado:
        lblArquiAcess.Text = GetStrings(249 + mod_General.gintLanguage)          'Arquivo acessado:

        ' Only the equipment ID is used here; the name returned into strEnter is ignored.
        Dim ID = 0
        Dim strEnter = ""
        Call Sub_GetIDandNomeEqui(ID, strEnter)
        ' The title is set only for IDs 1, 5 and 6. Any other ID, such as 2, keeps whatever title
        ' the window already has, for example the one InicializaTipoDM wrote.
        Select Case ID
            Case 1
                'WUI211
                Me.Text = GetStrings(236 + mod_General.gintLanguage) + " WUI211/V1"                   'Calibração
            Case 5
                '16 canais
                Me.Text = GetStrings(236 + mod_General.gintLanguage) + " WUI211-16/V2"                   'Calibração
            Case 6
                '10 canais
                Me.Text = GetStrings(236 + mod_General.gintLanguage) + " WUI211/V2"                   'Calibração
        End Select

    End Sub

    ''' <summary>
    ''' Lays the window out for the connected device. It first strips the optional tabs and hides
    ''' all 32 channel boxes. It then reads the equipment ID and the firmware revision, and each
    ''' Case re-adds the tabs, shows the boxes and adds the grid rows that fit that device. IDs
    ''' outside 1, 2, 5 and 6 end with the optional tabs removed and every channel box hidden.
    ''' </summary>
    Private Sub InicializaTipoDM()
        ' The window is set to 802x600 here, while the Load handler sets 822x600, so the final
        ' size depends on which of the two runs last.
        Me.Size = New System.Drawing.Size(802, 600)

        'tabs em comum:
        Me.tabCalibracao.TabPages.Remove(Me.tabGeral)
        ' These six removals give every device type the same starting point. Each Case below
        ' re-adds only the pages it needs, so the final tab order follows the order of its Add
        ' calls.
        Me.tabCalibracao.TabPages.Remove(Me.tabPT100)
        Me.tabCalibracao.TabPages.Remove(Me.tabChangeWUI211)

        Me.tabCalibracao.TabPages.Remove(Me.tabCorrente)
        Me.tabCalibracao.TabPages.Remove(Me.tabPT100_1)
        Me.tabCalibracao.TabPages.Remove(Me.tabRTD)


        ' The ID chooses the Case below: 1 for WUI211/V1, 2 or 5 for the 16-channel V2 and 6 for
        ' the 10-channel V2.
        Dim ID = 0
        Dim strEnter = ""
        Call Sub_GetIDandNomeEqui(ID, strEnter)
        Dim iCompTabCalibracao As Int16 = Me.tabCalibracao.TabPages.Count

        Dim i As Int16 = 0

        '--------------------------------------------------------------------------------------------------------------------------------------------
        Dim intFirmMajorRev As Integer = 0
        Dim intFirmMinorRev As Integer = 0
        Dim intFirmRev As Integer = 0
        ' ReDim with upper bound 15 gives 16 slots, indices 0 to 15, mapped in order to the
        ' channel boxes C1 to C16.
        ReDim fArraygbBoxPT100(15)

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

        ' All boxes start hidden, so each Case only has to switch on the channels its device has.
        For i = 0 To (fArraygbBoxPT100.Length - 1)
            fArraygbBoxPT100(i).Visible = False
        Next i


        'ESCALA
        ReDim fArraygbBoxCorrente(15)

        ' The second array follows the same mapping for the 20 mA scale boxes: slot 0 is C1 and
        ' slot 15 is C16.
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

        For i = 0 To (fArraygbBoxCorrente.Length - 1)
            fArraygbBoxCorrente(i).Visible = False
        Next i


        ' The revision is read once, before the Select. The branches compare major and minor
        ' numbers: for example, 2.9 and 3.0 pass the ">= 2.9" test, while 2.8 fails it.
        Call MDC_SubGetFirmwareMajorMinorRevision(intFirmMajorRev, intFirmMinorRev, intFirmRev)

        Select Case ID
            ' WUI211/V1 uses the General, PT100 and change-calibration tabs, 10 channels and the
            ' 44/88/176 mV ranges.
            Case 1  'WUI211/V1
                'texto da tela
                Me.Text = GetStrings(236 + mod_General.gintLanguage) + " WUI211/V1"                   'Calibração

                'visualizar a tab geral:
                Me.tabCalibracao.TabPages.Remove(Me.tabGeral)
                ' Removing before adding puts the page at the end of the collection, so it appears
                ' after the pages already re-added.
                Me.tabCalibracao.TabPages.Add(Me.tabGeral)
                Me.tabGeral.UseWaitCursor = False

                Me.tabCalibracao.TabPages.Remove(Me.tabPT100)
                Me.tabCalibracao.TabPages.Add(Me.tabPT100)
                Me.tabPT100.UseWaitCursor = False

                'acrescentar a aba de troca de calibração:
                Me.tabCalibracao.TabPages.Remove(Me.tabChangeWUI211)
                Me.tabCalibracao.TabPages.Add(Me.tabChangeWUI211)
                Me.tabChangeWUI211.UseWaitCursor = False

                ' V1 boards use 44/88/176 mV ranges; the V2 cases relabel the same boxes as
                ' 35/75/150 mV.
                Me.gbEscala44mV.Text = "Escala 44mV"
                Me.gbEscala88mV.Text = "Escala 88mV"
                Me.gbEscala176mv.Text = "Escala 176mV"

                ' Only V1 shows the single 20 mA scale box; the temperature box is hidden instead.
                Me.gbEscalaCorrente20mV.Visible = True
                Me.gbTemp.Visible = False

                'GROUPBOX CORRENTE_PT100
                For i = 0 To 9
                    ' Indices 0 to 9 show channels C1 to C10; C11 to C16 stay hidden from the loop
                    ' above.
                    fArraygbBoxPT100(i).Visible = True
                Next i

                'GROUPBOX CORRENTE
                For i = 0 To 9
                    fArraygbBoxCorrente(i).Visible = True
                Next i

                'PT100
                Dim Linha1() As String
                ' Each grid row has two cells: the channel name and an empty value for the
                ' operator to fill in.
                ReDim Linha1(1)
                For i = 1 To 10
                    Linha1(0) = "Canal " & i
                    Linha1(1) = ""
                    ' A row is added only while the grid does not hold exactly 16 rows. Starting
                    ' from an empty grid this adds Canal 1 to Canal 10. A second call would find
                    ' 10 rows and append ten more, because the guard skips only at exactly 16.
                    If dgPT100_Canais.Rows.Count <> 16 Then
                        dgPT100_Canais.Rows.Add(Linha1)
                    End If
                Next i

                '=> para o WUI211 dos elevadores, não devem aparecer essas tabs:
                If (intFirmMajorRev > 2) Or (intFirmMajorRev = 2 And intFirmMinorRev >= 9) Then
                    'visualizar a tab RTD:
                    Me.tabCalibracao.TabPages.Remove(Me.tabRTD)
                    ' The RTD tab needs firmware 2.9 or later: 2.9 adds it, 2.8 leaves it removed.
                    Me.tabCalibracao.TabPages.Add(Me.tabRTD)
                    Me.tabRTD.UseWaitCursor = False

                    'cobre 10
                    Dim Linha2() As String
                    ReDim Linha2(1)

                    'está limitado até a 10, por ser de 500 ohms
                    For i = 1 To 10
                        ' The Cu10 grid is filled with the same two-cell rows and the same 16-row
                        ' guard as the PT100 grid.
                        Linha2(0) = "Canal " & i
                        Linha2(1) = ""

                        If dgCu10_Canais.Rows.Count <> 16 Then
                            dgCu10_Canais.Rows.Add(Linha2)
                        End If
                    Next
                End If

                'escala das tensões:
                Me.lbl176_150mV.Text = "176mV"
                ' These labels name the three voltage ranges to match the V1 group-box titles set
                ' above.
                Me.lbl88_75mV.Text = "88mV"
                Me.lbl44_35mV.Text = "44mV"

            ' Both IDs get the 16-channel layout; ID 2 additionally has the analog output, ADC and
            ' temperature boxes hidden and never gets the RTD tab.
            Case 2, 5  'WUI211-16/V2
                'texto da tela
                Me.Text = GetStrings(236 + mod_General.gintLanguage) + " WUI211-16/V2"                   'Calibração

                'visualizar a tab geral:
                Me.tabCalibracao.TabPages.Remove(Me.tabGeral)
                Me.tabCalibracao.TabPages.Add(Me.tabGeral)
                Me.tabGeral.UseWaitCursor = False

                'visualizar a tab corrente:
                Me.tabCalibracao.TabPages.Remove(Me.tabCorrente)
                Me.tabCalibracao.TabPages.Add(Me.tabCorrente)
                Me.tabCorrente.UseWaitCursor = False

                'visualizar a tab pt100:
                Me.tabCalibracao.TabPages.Remove(Me.tabPT100_1)
                Me.tabCalibracao.TabPages.Add(Me.tabPT100_1)
                Me.tabPT100_1.UseWaitCursor = False


                'acrescentar a aba de troca de calibração:
                Me.tabCalibracao.TabPages.Remove(Me.tabChangeWUI211)
                Me.tabCalibracao.TabPages.Add(Me.tabChangeWUI211)
                Me.tabChangeWUI211.UseWaitCursor = False


                ' V2 hardware shows 35/75/150 mV on the same three boxes that V1 labels 44/88/176
                ' mV.
                Me.gbEscala44mV.Text = "Escala 35mV"
                Me.gbEscala88mV.Text = "Escala 75mV"
                Me.gbEscala176mv.Text = "Escala 150mV"

                Me.gbEscalaCorrente20mV.Visible = False
                Me.gbTemp.Visible = True

                'GROUPBOX CORRENTE_PT100
                For i = 0 To (fArraygbBoxPT100.Length - 1)
                    ' All 16 boxes in each array are shown, because the loop runs to Length - 1,
                    ' which is 15.
                    fArraygbBoxPT100(i).Visible = True
                Next i

                'GROUPBOX CORRENTE
                For i = 0 To (fArraygbBoxCorrente.Length - 1)
                    fArraygbBoxCorrente(i).Visible = True
                Next i

                'PT100
                Dim Linha1() As String
                ReDim Linha1(1)
                ' Length is 16, so this adds Canal 1 to Canal 16. On an empty grid the 16-row
                ' guard first stops adding on a later call, which then finds exactly 16 rows.
                For i = 1 To (fArraygbBoxCorrente.Length)
                    Linha1(0) = "Canal " & i
                    Linha1(1) = ""

                    If dgPT100_Canais.Rows.Count <> 16 Then
                        dgPT100_Canais.Rows.Add(Linha1)
                    End If
                Next i

                'escala das tensões:
                Me.lbl176_150mV.Text = "150mV"
                Me.lbl88_75mV.Text = "75mV"
                Me.lbl44_35mV.Text = "35mV"

                ' Inside this Case the test holds only for ID 2, which hides the three boxes; for
                ' ID 5 the Else shows them.
                If ID = 2 Or ID = 26 Then  '* para alterar para o WUI211_16c mudar ID = 3  PERMITE CORRIGIR A ESCALA DE CORRENTE 0 a 5 V e 0 a 20 mA
                    Me.gbSaidaAnalogica.Visible = False
                    Me.gbTRefAD.Visible = False
                    Me.gbTemp.Visible = False
                Else
                    Me.gbSaidaAnalogica.Visible = True
                    Me.gbTRefAD.Visible = True
                    Me.gbTemp.Visible = True
                End If

                '=> para o WUI211 dos elevadores, não devem aparecer essas tabs:
                If (intFirmMajorRev > 2) Or (intFirmMajorRev = 2 And intFirmMinorRev >= 6) Then
                    ' Firmware 2.6 or later (for example 2.6 or 3.1, but not 2.5) hides the older
                    ' PT100 current and line span controls. It also enables the change-calibration
                    ' group and switches the PT100 buttons to "Cal" captions.
                    Me.gbCurrPT100.Visible = False
                    Me.gbSpanPT100Linha.Visible = False
                    Me.lblPT100_700.Visible = False
                    Me.gbTrocaWUI211.Enabled = True
                    Me.cmdZeroPT100_1.Text = "Cal"
                    Me.gbZeroPT100.Text = "PT100 para 0 ºC"
                    Me.cmdSpanPT100_620mV.Text = "Cal"
                    Me.gbEscalaPT620mV.Text = "PT100 para 700° C"

                    'visualizar a tab RTD:
                    'cobre 10
                    If ID <> 2 Then
                        ' The RTD tab here requires both ID 5 and firmware 2.9 or later, so boards
                        ' on 2.6 to 2.8 get the new captions without the RTD tab.
                        If (intFirmMajorRev > 2) Or (intFirmMajorRev = 2 And intFirmMinorRev >= 9) Then
                            Me.tabCalibracao.TabPages.Remove(Me.tabRTD)
                            Me.tabCalibracao.TabPages.Add(Me.tabRTD)
                            Me.tabRTD.UseWaitCursor = False

                            Dim Linha2() As String
                            ReDim Linha2(1)

                            ' Sixteen Cu10 rows are added, one per channel, under the same 16-row
                            ' guard.
                            For i = 1 To (fArraygbBoxCorrente.Length)
                                Linha2(0) = "Canal " & i
                                Linha2(1) = ""

                                If dgCu10_Canais.Rows.Count <> 16 Then
                                    dgCu10_Canais.Rows.Add(Linha2)
                                End If
                            Next i
                        End If
                    End If
                Else
                    ' Below firmware 2.6 the older PT100 controls stay visible and gbTrocaWUI211
                    ' is disabled, so the change-calibration controls cannot be used even though
                    ' the tab was added above.
                    Me.gbCurrPT100.Visible = True
                    Me.gbSpanPT100Linha.Visible = True
                    Me.lblPT100_700.Visible = True
                    Me.tabChangeWUI211.Hide()
                    Me.cmdZeroPT100_1.Text = "Zero"
                    Me.gbZeroPT100.Text = "Escala PT-100"
                    Me.cmdSpanPT100_620mV.Text = "Span"
                    Me.gbEscalaPT620mV.Text = "Corrente PT-100 para 700 graus"
                    Me.gbTrocaWUI211.Enabled = False
                End If
                ' The 16-channel option is preselected to match the connected board.
                Me.optWUI211_16.Checked = True


            ' The 10-channel V2 uses the same tabs and the 35/75/150 mV ranges as IDs 2 and 5, but
            ' shows only channels C1 to C10.
            Case 6 'WUI211/V2-10c 
                'texto da tela
                Me.Text = GetStrings(236 + mod_General.gintLanguage) + " WUI211/V2"                   'Calibração

                'visualizar a tab geral:
                Me.tabCalibracao.TabPages.Remove(Me.tabGeral)
                Me.tabCalibracao.TabPages.Add(Me.tabGeral)
                Me.tabGeral.UseWaitCursor = False

                'visualizar a tab corrente:
                Me.tabCalibracao.TabPages.Remove(Me.tabCorrente)
                Me.tabCalibracao.TabPages.Add(Me.tabCorrente)
                Me.tabCorrente.UseWaitCursor = False

                'visualizar a tab pt100:
                Me.tabCalibracao.TabPages.Remove(Me.tabPT100_1)
                Me.tabCalibracao.TabPages.Add(Me.tabPT100_1)
                Me.tabPT100_1.UseWaitCursor = False

                'acrescentar a aba de troca de calibração:
                Me.tabCalibracao.TabPages.Remove(Me.tabChangeWUI211)
                Me.tabCalibracao.TabPages.Add(Me.tabChangeWUI211)
                Me.tabChangeWUI211.UseWaitCursor = False

                Me.gbEscala44mV.Text = "Escala 35mV"
                Me.gbEscala88mV.Text = "Escala 75mV"
                Me.gbEscala176mv.Text = "Escala 150mV"

                Me.gbEscalaCorrente20mV.Visible = False
                Me.gbTemp.Visible = True

                'GROUPBOX CORRENTE_PT100
                For i = 0 To 9
                    ' As in Case 1, only slots 0 to 9 are shown, so C11 to C16 remain hidden.
                    fArraygbBoxPT100(i).Visible = True
                Next i

                'GROUPBOX CORRENTE
                For i = 0 To 9
                    fArraygbBoxCorrente(i).Visible = True
                Next i

                'PT100
                Dim Linha1() As String
                ReDim Linha1(1)

                ' Ten PT100 rows, Canal 1 to Canal 10, are added under the same 16-row guard.
                For i = 1 To 10
                    Linha1(0) = "Canal " & i
                    Linha1(1) = ""

                    If dgPT100_Canais.Rows.Count <> 16 Then
                        dgPT100_Canais.Rows.Add(Linha1)
                    End If
                Next i

                'escala das tensões:
                Me.lbl176_150mV.Text = "150mV"
                Me.lbl88_75mV.Text = "75mV"
                Me.lbl44_35mV.Text = "35mV"

                '=> para o WUI211 dos elevadores, não devem aparecer essas tabs:
                If (intFirmMajorRev > 2) Or (intFirmMajorRev = 2 And intFirmMinorRev >= 6) Then
                    ' The same 2.6 threshold as in Case 2, 5 switches to the newer PT100
                    ' calibration controls.
                    Me.gbCurrPT100.Visible = False
                    Me.gbSpanPT100Linha.Visible = False
                    Me.lblPT100_700.Visible = False

                    Me.gbTrocaWUI211.Enabled = True
                    Me.cmdZeroPT100_1.Text = "Cal"
                    Me.gbZeroPT100.Text = "PT100 para 0 ºC"
                    Me.cmdSpanPT100_620mV.Text = "Cal"
                    Me.gbEscalaPT620mV.Text = "PT100 para 700° C"

                    '=> para o WUI211 dos elevadores, não devem aparecer essas tabs:
                    If (intFirmMajorRev > 2) Or (intFirmMajorRev = 2 And intFirmMinorRev >= 9) Then
                        'visualizar a tab RTD:
                        'cobre 10
                        Me.tabCalibracao.TabPages.Remove(Me.tabRTD)
                        ' On firmware 2.9 or later the RTD tab is added with 10 Cu10 rows; unlike
                        ' Case 2, 5, no ID check is needed here.
                        Me.tabCalibracao.TabPages.Add(Me.tabRTD)
                        Me.tabRTD.UseWaitCursor = False

                        Dim Linha2() As String
                        ReDim Linha2(1)
                        For i = 1 To 10
                            Linha2(0) = "Canal " & i
                            Linha2(1) = ""

                            If dgCu10_Canais.Rows.Count <> 16 Then
                                dgCu10_Canais.Rows.Add(Linha2)
                            End If
                        Next i
                    End If

                Else
                    ' The old-firmware branch restores the "Zero" wording and disables
                    ' gbTrocaWUI211; unlike Case 2, 5, it leaves the caption of cmdSpanPT100_620mV
                    ' unchanged.
                    Me.gbCurrPT100.Visible = True
                    Me.gbSpanPT100Linha.Visible = True
                    Me.lblPT100_700.Visible = True
                    Me.tabChangeWUI211.Hide()
                    Me.cmdZeroPT100_1.Text = "Zero"
                    Me.gbZeroPT100.Text = "Escala PT-100"
                    Me.gbEscalaPT620mV.Text = "Corrente PT-100 para 700 graus"
                    Me.gbTrocaWUI211.Enabled = False
                End If

                ' The 10-channel option is preselected to match the connected board.
                Me.optWUI211_10.Checked = True

        End Select

        ' Column sorting is turned off so that clicking a header cannot reorder the PT100 channel
        ' rows away from Canal 1 to N order; the Cu10 grid is not changed here.
        For Each col As DataGridViewColumn In dgPT100_Canais.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    '--------------------------------------------------------------------------------------------------
    'PROCEDIMENTO DE LOAD
    '--------------------------------------------------------------------------------------------------
    Private Sub frmGeneralCalibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the equipment type held in gtypCmdLook as the current WUI211 model.
        Me.txtWUI211_Atual.Text = gtypCmdLook.strTipoEquipamento

        ' Save and reset start disabled each time the form loads.
        Me.cmdSalvar.Enabled = False
        Me.cmdResetCalib.Enabled = False
        Me.Size = New System.Drawing.Size(822, 600)
    End Sub

    '-----------------------------------------------------------------------------------------------
    'Decidir qual tipo de comando deve ser enviado para a WUI211 para definições da B e C
    '-----------------------------------------------------------------------------------------------
    Public Function FunBln_WUI211_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim i As Integer = 0
        Dim strbufferRx As String = ""

        ' Holds the four raw value bytes taken from the reply.
        Dim value() As Byte = New Byte(3) {}

        ' False is the result for every path except the final success block.
        FunBln_WUI211_CalibrarFloat = False

        Application.UseWaitCursor = True

        ' Any runtime error from here on jumps to Err, which closes the progress UI and returns
        ' False.
        On Error GoTo Err

        frmPrgBar.Show()
        Call sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()

        ' The progress display is set up for a single step, matching the one request sent below.
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim intCalc As Long = 0
        Dim intAciumulador As Long = 0

        Call sub_RxTxImg(False)
        ' The accumulator goes from 0 to 1, which equals the panel Maximum, so the bar shows full
        ' before the send starts.
        intCalc = (intAciumulador + 1)
        intAciumulador = intCalc
        Call sub_UpdatePrgBar(CInt(intAciumulador), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(intAciumulador)

        Dim intCount As Int16 = 0
        intCount = 9
        strbufferRx = ""

        ' The loop runs once with i = 1, which is also the device number passed to the send
        ' routine; Exit For is the only way to reach the success block.
        For i = 1 To 1

            ' A failed send or receive closes the progress UI and returns False without showing a
            ' message.
            If MCO_FunboolEnvRecDado(CByte(i), pstrBuffer, strbufferRx, intCount, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            'para quando estiver em cascata
            If gbytTipoConexao < 2 Then

                Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strbufferRx)

            ' A reply of two characters or fewer skips parsing and falls through to the "no
            ' equipment connected" message below.
            If Len(strbufferRx) > 2 Then
                If MCO_funbool_ComparaCRC(strbufferRx) = True Then
                    'retirar o byte de CRC e checar
                    If Asc(Mid(strbufferRx, 2, 1)) <> &HC0 Then
                        value(0) = Asc(Mid(strbufferRx, 6, 1))
                        value(1) = Asc(Mid(strbufferRx, 7, 1))
                        value(2) = Asc(Mid(strbufferRx, 8, 1))
                        value(3) = Asc(Mid(strbufferRx, 9, 1))
                        FunBln_Convert_4BytesToFloat(value, psngValue)

                        ' The decoded float is scaled by 1000 before it is returned; for example,
                        ' a decoded 0.0125 comes back as 12.5.
                        psngValue = psngValue * 1000
                        Exit For
                    ElseIf Asc(Mid(strbufferRx, 2, 1)) = &HC0 Then

                        ' A reply flagged &HC0 returns False silently, with no message to the
                        ' user.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If

                Else
                    'deu erro de crc
                    Call MsgBox(GetStrings(106 + mod_General.gintLanguage), MsgBoxStyle.Information) 'Dados recebidos errados...

                    ' After the CRC-error message the progress UI is reset and the function
                    ' returns False.
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' This is reached only when the reply is two characters or fewer, because every other
            ' path above leaves the loop or the function. Since i is 1 the test always holds, so
            ' the message is shown and the function returns False.
            If i > 0 Then
                Call MsgBox(GetStrings(99 + mod_General.gintLanguage), MsgBoxStyle.Information) 'Não há equipamento conectado

                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next

        ' Reached only through Exit For after a value was decoded.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI211_CalibrarFloat = True
        Application.UseWaitCursor = False

        Exit Function
' The error exit mirrors the cleanup of the other failure paths; the result stays False.
Err:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

#End Region

End Class
