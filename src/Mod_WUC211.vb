Option Compare Text
Option Explicit On

Imports System.Threading

''' <summary>
''' Database and download routines of the WUC211 (device ids 24 and 25). The tables are named
''' after the selected equipment, "&lt;Nome&gt;_Config" and "&lt;Nome&gt;_Modbus" in Trab.mdb,
''' as the sibling modules do.
''' </summary>
Module Mod_WUC211

    ''' <summary>
    ''' Copies each raw word read into the _Modbus table onto the _Config row with the same
    ''' Modbus_End and scales it. Rows with Tempontodecimal set are divided by 10 to the power
    ''' pintPontoDecimal (the ENGDP word read with the upload, 0 to 3). Returns False if a step
    ''' throws.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWUC211(ByVal pintPontoDecimal As Integer) As Boolean

        Try
            Mod_Funbool_UpdateUploadWUC211 = True
            Dim rsModbus As DAO.Recordset
            Dim rsConfig As DAO.Recordset
            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Dim sngFator As Single
            Dim intDecimais As Integer

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            rsModbus = gdbTrab.OpenRecordset(strNomeEqui & "_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            While Not rsModbus.EOF

                rsConfig = gdbTrab.OpenRecordset("SELECT * FROM [" & strNomeEqui & "_Config] WHERE Modbus_End = " & rsModbus.Fields("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rsConfig.EOF Then
                    rsConfig.Edit()
                    rsConfig.Fields("Valor").Value = rsModbus.Fields("Valor").Value

                    intDecimais = 0
                    If rsConfig.Fields("Tempontodecimal").Value And pintPontoDecimal >= 0 And pintPontoDecimal <= 3 Then
                        intDecimais = pintPontoDecimal
                    End If
                    sngFator = 10 ^ intDecimais

                    ' Words of 32767 and up are negative numbers: they are scaled as such and kept
                    ' in their 16-bit two's-complement form, as the Config screen reads them.
                    If rsConfig.Fields("Valor").Value < 32767 Then
                        rsConfig.Fields("Valor").Value = rsConfig.Fields("Valor").Value / sngFator
                    Else
                        rsConfig.Fields("Valor").Value = -1 * ((65536 - rsConfig.Fields("Valor").Value) / sngFator)
                        rsConfig.Fields("Valor").Value = 65536 - (rsConfig.Fields("Valor").Value * -1)
                    End If
                    rsConfig.Fields("Valor").Value = Math.Round(rsConfig.Fields("Valor").Value, intDecimais)

                    rsConfig.Update()
                End If
                rsConfig.Close()
                rsModbus.MoveNext()
            End While

            rsModbus.Close()

        Catch ex As Exception
            Mod_Funbool_UpdateUploadWUC211 = False
        End Try

    End Function

    ''' <summary>
    ''' Writes psngValue into Valor of the _Config row with this mnemonic. Returns 1 when the
    ''' statement runs and 0 when it throws.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigWUC211(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer
        Try
            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            MDBFunInt_UpdateConfigWUC211 = 1
            gdbTrab.Execute("UPDATE [" & strNomeEqui & "_Config] SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception
            MDBFunInt_UpdateConfigWUC211 = 0
        End Try

    End Function

    ''' <summary>
    ''' Sends every writable (Escrita = -1) row of the _Config table to the device with Modbus
    ''' function 16, consecutive offsets in one frame, then writes the configuration name and
    ''' date. Returns True only when every frame got a valid reply.
    ''' </summary>
    Public Function FunBln_DownConfigWUC211() As Boolean

        Dim rsConfig As DAO.Recordset
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim strNomeConfig As String = ""
        Dim strDataConfig As String = ""
        Dim strBufferOut As String
        Dim strBloco(0) As String
        Dim intBloco As Integer = 0
        Dim blnNovoBloco As Boolean = True
        Dim intOffset As Integer = 0
        Dim intValor As Integer
        Dim sngValor As Single
        Dim sngPontoDecimal As Single
        Dim intQtdeReg As Integer
        Dim intTamResp As Short
        Dim intIndex As Integer
        Dim lngProgresso As Long = 0
        Dim intFirmMain As Integer = 0
        Dim intFirmSub As Integer = 0
        Dim intFirmRev As Integer = 0

        On Error GoTo subErr
        FunBln_DownConfigWUC211 = False
        Application.UseWaitCursor = True

        Sub_GetConfigurationNameAndDataTime(strNomeConfig, strDataConfig)
        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        ' Every row with TemPontoDecimal set is multiplied by 10 to the power ENGDP, the
        ' reverse of the upload scaling.
        sngPontoDecimal = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGDP' ;", "Mnemonico")
        If sngPontoDecimal < 0 Or sngPontoDecimal > 3 Then sngPontoDecimal = 0

        rsConfig = gdbTrab.OpenRecordset("SELECT * FROM [" & strNomeEqui & "_Config] WHERE Escrita = -1 ORDER BY Offset ASC; ", DAO.RecordsetTypeEnum.dbOpenDynaset)
        While Not rsConfig.EOF
            intOffset = rsConfig.Fields("Offset").Value

            If IsDBNull(rsConfig.Fields("Valor").Value) Then
                intValor = 0
            ElseIf rsConfig.Fields("Valor").Value < 32768 Then
                intValor = rsConfig.Fields("Valor").Value
                If rsConfig.Fields("TemPontoDecimal").Value Then intValor = rsConfig.Fields("Valor").Value * 10 ^ sngPontoDecimal
            Else
                ' Stored two's-complement words are turned back into the negative number,
                ' scaled, and sent again as a 16-bit word.
                sngValor = (65536 - rsConfig.Fields("Valor").Value) * -1
                If rsConfig.Fields("TemPontoDecimal").Value Then sngValor = sngValor * 10 ^ sngPontoDecimal
                intValor = 65536 + sngValor
            End If
            If intValor < 0 Then intValor = 65536 + intValor

            If blnNovoBloco Then
                blnNovoBloco = False
                strBloco(intBloco) = Chr(intOffset \ 256) & Chr(intOffset Mod 256)
            End If
            strBloco(intBloco) = strBloco(intBloco) & Chr(intValor \ 256) & Chr(intValor Mod 256)

            rsConfig.MoveNext()
            If rsConfig.EOF Then Exit While

            ' A gap in the offsets closes the block; the next row opens a new one.
            If intOffset <> rsConfig.Fields("Offset").Value - 1 Then
                intBloco = intBloco + 1
                ReDim Preserve strBloco(intBloco)
                blnNovoBloco = True
            End If
        End While
        rsConfig.Close()

        Call sub_SettingPartProg(1, intBloco + 2)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intBloco + 2
        frmMain.sbStatusBar_Panel3.Visible = True

        For intIndex = 0 To intBloco
            If strBloco(intIndex) = "" Then Continue For
            lngProgresso = lngProgresso + 1
            Call sub_UpdatePrgBar(lngProgresso, False)
            frmMain.sbStatusBar_Panel3.Value = lngProgresso
            Application.DoEvents()

            intOffset = Asc(Mid(strBloco(intIndex), 1, 1)) * 256 + Asc(Mid(strBloco(intIndex), 2, 1))
            intQtdeReg = (Len(strBloco(intIndex)) / 2) - 1
            ' Function 16: id, function, start address, register count, byte count, data.
            strBufferOut = Chr(gbytID) & Chr(&H10) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(intQtdeReg \ 256) & Chr(intQtdeReg Mod 256) & Chr(intQtdeReg * 2) & Mid(strBloco(intIndex), 3)
            intTamResp = 8
            Thread.Sleep(10)

            If Not FunBln_EnviaWUC211(strBufferOut, intTamResp, &H90) Then Exit Function
        Next intIndex

        lngProgresso = lngProgresso + 1
        Call sub_UpdatePrgBar(lngProgresso, False)
        frmMain.sbStatusBar_Panel3.Value = lngProgresso

        ' Name and date of the configuration: function 16 at address &HAAAA from firmware 1.0 on,
        ' the older "A" command before it.
        strNomeConfig = strNomeConfig & strDataConfig
        FunGetFirmwareVersion(intFirmMain, intFirmSub, intFirmRev)
        If intFirmMain >= 1 Then
            strBufferOut = Chr(gbytID) & Chr(&H10) & Chr(&HAA) & Chr(&HAA) & Chr((Len(strNomeConfig) / 2) \ 256) & Chr((Len(strNomeConfig) / 2) Mod 256) & Chr(Len(strNomeConfig)) & strNomeConfig
            intTamResp = 6
        Else
            strBufferOut = Chr(gbytID) & "A" & strNomeConfig
            intTamResp = 4
        End If
        If Not FunBln_EnviaWUC211(strBufferOut, intTamResp, &H86) Then Exit Function

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DownConfigWUC211 = True
        Application.UseWaitCursor = False
        Exit Function
subErr:
        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Sends one download frame with up to gbytNumRetrans retries. A failed send, a bad CRC, an
    ''' exception reply (second byte pintExcecao) or no reply shows its message, closes the
    ''' progress form and returns False.
    ''' </summary>
    Private Function FunBln_EnviaWUC211(ByVal pstrBufferOut As String, ByVal pintTamResp As Short, ByVal pintExcecao As Integer) As Boolean
        Dim strBufferIn As String = ""
        Dim intTentativa As Integer

        For intTentativa = 1 To gbytNumRetrans + 1
            Call sub_RxTxImg(False)
            If Not MCO_FunboolEnvRecDado(CByte(intTentativa), pstrBufferOut, strBufferIn, pintTamResp, False, 100) Then
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                Exit For
            End If
            If gbytTipoConexao < CommConnectType.Enet Then Application.DoEvents()

            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
            If Len(strBufferIn) > 2 Then
                If Not MCO_funbool_ComparaCRC(strBufferIn) Then
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit For
                End If
                If Asc(Mid(strBufferIn, 2, 1)) <> pintExcecao Then Return True
                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)), MsgBoxStyle.Information)
                Exit For
            End If
            If intTentativa > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
        Next intTentativa

        Application.UseWaitCursor = False
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Return False
    End Function

    ''' <summary>
    ''' When frmWUC211_Config is open, has it save its values to the database.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWUC211()

        For Each frm As Form In My.Application.OpenForms
            If frm.Name = "frmWUC211_Config" Then
                frmWUC211_Config.FunBlnSalvarConfigDB_WUC211()
            End If
        Next frm

    End Sub

End Module
