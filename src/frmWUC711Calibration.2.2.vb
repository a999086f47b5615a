' Drives a device calibration window. It builds the localized captions, arranges the calibration
' tabs, the sixteen current-channel group boxes and the PT100 channel grid, and queues a
' calibration password command when the device is online. State is shared through module globals:
' the gintOnLineStatus bit flags, the polling flag, the gAsyncCmdSend command queue and the stored
' calibration password. Load starts with the save and reset buttons disabled. Closing clears two
' status bits, restores the menu and drops the global form reference.
Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports Garravel.Mod_Comm
Imports Garravel.Mod_General
Imports Garravel.Mod_Global
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    Private Sub txtSpan_pwm_TextChanged(sender As Object, e As EventArgs) Handles txtSpan88mV.TextChanged

    End Sub


    ''' <summary>
    ''' Queues nothing and only shows a message while polling is active. It also does nothing when
    ''' bit &amp;H1 of gintOnLineStatus is clear. Otherwise it takes the entered password, checks
    ''' it, encodes it in two bytes and appends one command record to the shared send queue.
    ''' </summary>
    Private Sub cmdSendPasswordCal()

        Dim strSend As String
        Dim longLen As Long
        Dim PasswordCal As String
        Dim lngSenha As Integer
        Dim strSenha As String

        longLen = 0

        strSend = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)


            Exit Sub
        End If


        ' PortCom is read after getPassword as the entered password text; it is not a port name
        ' here.
        Dim PortCom As String

        ''chamar tela para a senha se estiver on-Line
        If (gintOnLineStatus And &H1) <> 0 Then
            lngSenha = 0
            strSenha = ""

            getPassword(PortCom)

            ' Non-numeric text, negatives and values above 32767 reset the stored password to 0,
            ' show a message and leave before anything is queued. CInt rounds fractional input, so
            ' "12.7" is sent as 13.
            If IsNumeric(PortCom) Then
                If CDbl(PortCom) <= 32767 And CDbl(PortCom) >= 0 Then
                    lngSenha = CInt(PortCom)

                    ' Splits the value into a high byte and a low byte. For example, 1000 gives
                    ' 1000 \ 256 = 3 and 1000 Mod 256 = 232, so Chr(3) & Chr(232). The maximum,
                    ' 32767, gives Chr(127) & Chr(255).
                    strSenha = Chr(lngSenha \ 256) & Chr(lngSenha Mod 256)

                    gintSenhaCalibWUI211 = lngSenha

                Else
                    gintSenhaCalibWUI211 = 0

                    MsgBox(GetStrings(250 + gintLanguage), vbExclamation)

                    PortCom = String.Empty
                    Exit Sub
                End If
            Else

                gintSenhaCalibWUI211 = 0
                MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                PortCom = String.Empty
                Exit Sub
            End If

            ' UBound + 1 is the new last index, and Preserve keeps the queued entries ahead of it.
            ' An array with upper bound 2 grows to upper bound 3, and the new record goes at index
            ' 3.
            longLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(longLen)

            ' The frame is seven characters: the device ID byte, "@", the two password bytes and
            ' three zero bytes.
            PasswordCal = Chr(gbytID) & "@" & strSenha & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(longLen).Buffer = PasswordCal
            gAsyncCmmdSend(longLen).TimeOut = 1000
            gAsyncCmmdSend(longLen).CommandIndex = 16


        End If

    End Sub


    ''' <summary>
    ''' Each And Not clears only its own bit and leaves the other flags intact. For example,
    ''' &amp;H49 becomes &amp;H41 after the first line and &amp;H01 after the second.
    ''' </summary>
    Private Sub frmGeneralCalibration_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing)
        gintOnLineStatus = gintOnLineStatus And Not &H8
        gintOnLineStatus = gintOnLineStatus And Not &H40

        ' Clearing the global reference means other code checking frmGeneralCalibration sees no
        ' open calibration form.
        frmGeneralCalibration = Nothing

    End Sub


    ''' <summary>
    ''' Each translated caption is GetStrings(base + gintLanguage), so the language offset picks the
    ''' text from the same table entry. Literal fragments such as "Span", "Zero" and channel labels
    ''' stay untranslated. The window title is chosen from the equipment ID returned by
    ''' Sub_GetIDandNomeEqui.
    ''' </summary>
    Public Sub Sub_AtualizaLinguafrmGeneralCalibration()

        cmdSalvar.Text = GetStrings(36 + gintLanguage)
        cmdResetCalib.Text = GetStrings(235 + gintLanguage)
        cmdOk.Text = GetStrings(3 + gintLanguage)

        gbCalibracao.Text = GetStrings(236 + gintLanguage)
        tabGeral.Text = GetStrings(237 + gintLanguage)

        tabCorrente.Text = GetStrings(238 + gintLanguage)
        tabPT100_1.Text = "PT100"
        tabArquivo.Text = GetStrings(239 + gintLanguage)

        gbEscala.Text = GetStrings(240 + gintLanguage)
        gbSaidaAnalogica.Text = GetStrings(241 + gintLanguage)
        gbTRefAD.Text = GetStrings(242 + gintLanguage)
        gbTemp.Text = GetStrings(243 + gintLanguage)

        gbEscalaCorrente20mV.Text = GetStrings(244 + gintLanguage) & " " & "Corrente 20mA"
        gbEscala5V.Text = GetStrings(244 + gintLanguage) & " " & "5V"
        gbEscala10V.Text = GetStrings(244 + gintLanguage) & " " & "10 V"
        gbEscalaCorrente20mV_C1.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C1"
        gbEscalaCorrente20mV_C2.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C2"
        gbEscalaCorrente20mV_C3.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C3"
        gbEscalaCorrente20mV_C4.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C4"
        gbEscalaCorrente20mV_C5.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C5"
        gbEscalaCorrente20mV_C6.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C6"
        gbEscalaCorrente20mV_C7.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C7"
        gbEscalaCorrente20mV_C8.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C8"
        gbEscalaCorrente20mV_C9.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C9"
        gbEscalaCorrente20mV_C10.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C10"
        gbEscalaCorrente20mV_C11.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C11"
        gbEscalaCorrente20mV_C12.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C12"
        gbEscalaCorrente20mV_C13.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C13"
        gbEscalaCorrente20mV_C14.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C14"
        gbEscalaCorrente20mV_C15.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C15"
        gbEscalaCorrente20mV_C16.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " " & "20mA - C16"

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

        gbZeroPT100_C1.Text = GetStrings(244 + gintLanguage) & " " & "PT-100"
        cmdZeroPT100_C1.Text = "Zero"

        cmdSpanPT100_1_Linha.Text = "Span"

        cmdCorrentePT100_C1.Text = GetStrings(78 + gintLanguage)

        gbArquivo.Text = GetStrings(245 + gintLanguage)
        cmdAbrir.Text = GetStrings(34 + gintLanguage)
        cmdDownload.Text = GetStrings(85 + gintLanguage)
        lblTam.Text = GetStrings(246 + gintLanguage) & " " & "(Bytes)"
        lblArquivoCriado.Text = GetStrings(247 + gintLanguage)
        lblArquivoMod.Text = GetStrings(248 + gintLanguage)
        lblArquiAcess.Text = GetStrings(249 + gintLanguage)

        Dim Id_Equipamento As Integer
        Dim nome_Equipamento As String

        Id_Equipamento = 0
        nome_Equipamento = ""

        Sub_GetIDandNomeEqui(Id_Equipamento, nome_Equipamento)


        ' IDs 3 and 4, and any ID not listed, leave Me.Text as it was. For those devices the title
        ' from Sub_InicializaForm remains.
        Select Case Id_Equipamento
            Case 1
                Me.Text = GetStrings(236 + gintLanguage) & " " & "WUI211/V1"

            Case 2
                Me.Text = GetStrings(236 + gintLanguage) & " " & "WUC711/V1"

            Case 5
                Me.Text = GetStrings(236 + gintLanguage) & " " & "WUI211-16/V2"

            Case 6
                Me.Text = GetStrings(236 + gintLanguage) & " " & "WUI211/V2"
            Case 26
                Me.Text = GetStrings(236 + gintLanguage) & " " & "WUC712/V1"
            Case 3
            Case 4
        End Select

    End Sub

    ''' <summary>
    ''' Reads the equipment ID and firmware version to decide which group boxes and captions appear.
    ''' It fills the PT100 grid with one row per current channel.
    ''' </summary>
    Private Sub Sub_InicializaForm()

        Dim Id_Equipamento As Integer
        Dim nome_Equipamento As String

        Dim fintNumeroCanais As Short

        Id_Equipamento = 0
        nome_Equipamento = ""

        Sub_GetIDandNomeEqui(Id_Equipamento, nome_Equipamento)

        fintNumeroCanais = CShort(tabCalibracao.TabPages.Count)

        Dim fintCont As Short

        ' Removing the four tabs and adding them back fixes their order as general, current,
        ' PT100, file, whatever the designer order was.
        tabCalibracao.TabPages.Remove(tabGeral)
        tabCalibracao.TabPages.Remove(tabCorrente)
        tabCalibracao.TabPages.Remove(tabPT100_1)
        tabCalibracao.TabPages.Remove(tabArquivo)

        fArraygbBoxPT100 = New System.Windows.Forms.GroupBox(15) {}

        'laco para ocultar as correntes
        fArraygbBoxCorrente = New System.Windows.Forms.GroupBox(15) {}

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

        For fintCont = 0 To fArraygbBoxCorrente.Length - 1
            fArraygbBoxCorrente(fintCont).Visible = False
        Next fintCont

        ' This generic title is replaced by Sub_AtualizaLinguafrmGeneralCalibration for the
        ' equipment IDs it recognizes.
        Me.Text = GetStrings(236 + gintLanguage) & " " & "WUC711"

        tabCalibracao.TabPages.Add(tabGeral)
        tabCalibracao.TabPages.Add(tabCorrente)
        tabCalibracao.TabPages.Add(tabPT100_1)
        tabCalibracao.TabPages.Add(tabArquivo)

        gbEscala44mV.Text = "Escala 35mV"
        gbEscala88mV.Text = "Escala 75mV"

        gbEscalaCorrente20mV.Visible = False
        gbTemp.Visible = True

        For fintCont = 0 To fArraygbBoxCorrente.Length - 1
            fArraygbBoxCorrente(fintCont).Visible = True
        Next fintCont

        Dim varReg As String()

        ' Counts from 1 so the labels read "Canal 1" through "Canal 16". The second cell of each
        ' row starts empty.
        For fintCont = 1 To fArraygbBoxCorrente.Length

            varReg = New String() {"Canal " & fintCont, ""}

            dgPT100_Canais.Rows.Add(varReg)

        Next fintCont

        Me.lbl88_75mV.Text = "75mV"
        Me.lbl44_35mV.Text = "35mV"


        ' IDs 2 and 26 hide the analog output, TRef AD and temperature groups. This overrides the
        ' gbTemp.Visible = True set above. Every other ID shows all three.
        If Id_Equipamento = 2 Or Id_Equipamento = 26 Then
            gbSaidaAnalogica.Visible = False
            gbTRefAD.Visible = False
            gbTemp.Visible = False
        Else
            gbSaidaAnalogica.Visible = True
            gbTRefAD.Visible = True
            gbTemp.Visible = True
        End If

        Dim Col As DataGridViewColumn
        ' Sorting is turned off on every column so rows stay in channel order and row N keeps
        ' matching channel N.
        For Each Col In dgPT100_Canais.Columns
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Dim auxVersion As Integer
        Dim auxRevision As Integer
        Dim auxBuild As Integer

        auxVersion = 0
        auxRevision = 0
        auxBuild = 0

        Call FunGetFirmwareVersion(auxVersion, auxRevision, auxBuild)

        ' Version 1.2 and later get the 150 mV caption.
        If auxVersion > 1 Or (auxVersion = 1 And auxRevision >= 2) Then

            Me.gbSpanPT100Linha.Text = "Escala PT-100 150 mV - Linha"
        Else
            Me.gbSpanPT100Linha.Text = "Escala PT-100 35 mV - Linha"

        End If
        ' Removes the PT100 current sub-tab from the inner PT100 tab control. The current-channel
        ' tabs of the outer control stay.
        tabPT100.TabPages.Remove(tabCorrentePT100)

    End Sub

    ''' <summary>
    ''' The window opens at a fixed 891 by 646 size. Save and reset stay disabled until other code
    ''' enables them.
    ''' </summary>
    Private Sub frmGeneralCalibration_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Size = New System.Drawing.Size(891, 646)

    End Sub

End Class
