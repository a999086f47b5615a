' Loads and saves device configuration for this form, reading and writing rows of the equipment's
' "_Config" table in Trab.mdb, where each row is keyed by its Mnemonico column. The constructor
' maps the alarm controls into arrays and fills the combo lists through Sub_InicializaWUI101, then
' calls FunBlnUpdateControlsWUI101. SubUpdateCtrlRetrans and FunblnSaveDBCtrlRetrans form a pair:
' the first loads the retransmission rows (RTTYP, RTMAX, RTMIN, BURVAL, OUTZRADJ, OUTSPADJ) into
' controls, and the second writes them back. Negative numbers are stored in 16-bit
' two's-complement form and decoded on read. Sub_InicializaWUI101 must run before
' SubUpdateCtrlRetrans, because it adds the items that the SelectedIndex assignments need and
' disables the two limit controls that SubUpdateCtrlRetrans later enables.
#Region "Option and Imports"

Option Explicit On 

Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
#End Region

Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''Combo box para as condiçoes de alarme
    Protected Friend fcmbCondAlarme(2) As ComboBox
    ''' <summary>
    ''' These arrays hold three slots each, but the constructor fills only indexes 1 and 2, one per
    ''' alarm, so index 0 stays Nothing and must not be used.
    ''' </summary>
    Private fUpDowHisterese(2) As NumericUpDown
    Private fUpDowTEspera(2) As NumericUpDown
    Private fUpDowSetPoint(2) As NumericUpDown
    Public fintCanal As Integer = 1

    Private fintPDecimal As Integer = -1

    Private sObjBussinesWUI101 As New cls_Business_WUI101
    Private fblnCameFromAjustaMaxMinLin As Boolean = False
    Private fdgvAuxLin(20) As LinAux

    ' Tab1
    ''Page1

    ''Page1

    ''Page1

#End Region

#Region "Ctor"

    Private Sub frmWUI101_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Sets the default frmMain instance as MDI parent and shows it. It then fills the control
    ''' arrays before Sub_InicializaWUI101, because that sub clears and fills fcmbCondAlarme(1) and
    ''' (2) and would throw on Nothing entries.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain
        frmMain.Show()

        'armazena informações no combo box para seleção
        fcmbCondAlarme(1) = cmbAlarme1
        ' Index 1 is alarm 1 and index 2 is alarm 2 throughout; the same index picks matching
        ' controls across all four arrays.
        fcmbCondAlarme(2) = cmbAlarme2

        'armazena informações Upwons
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        ' Each alarm's wait-time control goes into the slot for that alarm: A1 to index 1, A2 to
        ' index 2.
        fUpDowTEspera(1) = nUpDowA1TEspera1
        fUpDowTEspera(2) = nUpDowA2TEspera1
        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2


        ''traduz textos do programa conforme idioma selecionado
        Sub_InicializaWUI101()


        'configura o ponto decimal dos numericUpdowns e Textbox
        FunBlnUpdateControlsWUI101()
    End Sub

    ''' <summary>
    ''' Save the retransmission information into the Trab.mdb based on _Config table
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        ' Starts as True and becomes False when any of the six updates reports no row changed or
        ' when any exception is thrown.
        FunblnSaveDBCtrlRetrans = True
        Dim sngAux As Single = 0
        Dim blnFltSave As Boolean = False
        Try

            'subrotina 1
            'Salva informações na Trab.mdb
            '======================================================================================

            If (cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 0) Then sngAux = 0.0 'cmbTRFaixa 0-20 mA/0-10 V e cmbTRReferencia 0-20 mA
            If (cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 1) Then sngAux = 1.0 'cmbTRFaixa 0-20 mA/0-10 V e cmbTRReferencia 0-10 V
            If (cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 0) Then sngAux = 2.0 'cmbTRFaixa 4-20 mA/2-10 V e cmbTRReferencia 4-20 mA
            If (cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 1) Then sngAux = 3.0 'cmbTRFaixa 4-20 mA/2-10 V e cmbTRReferencia 2-10 V

            ' A return above zero counts as success. On failure only a flag is set, so the
            ' remaining fields are still written before the function reports False.
            If Mod_WUI101.MDBFunInt_UpdateConfigWUI101("RTTYP", sngAux) > 0 Then
            Else 'registro nao foi atualizado!
                blnFltSave = True
            End If
            '======================================================================================
            sngAux = Convert.ToSingle(Math.Round(nUpDwnLHigh.Value, pintPDecimal))

            ' Negatives are stored as 65536 minus their magnitude, the 16-bit two's-complement
            ' pattern. For example, -5 is saved as 65531, and SubUpdateCtrlRetrans turns it back
            ' into -5 when bit 15 is set.
            If sngAux < 0 Then
                sngAux = 65536 - (sngAux * -1)
            End If
            If Mod_WUI101.MDBFunInt_UpdateConfigWUI101("RTMAX", sngAux) > 0 Then
            Else 'registro nao foi atualizado!
                blnFltSave = True
            End If
            '======================================================================================
            sngAux = Convert.ToSingle(Math.Round(nUpDwnLLow.Value, pintPDecimal))
            If sngAux < 0 Then
                sngAux = 65536 - (sngAux * -1)
            End If
            If Mod_WUI101.MDBFunInt_UpdateConfigWUI101("RTMIN", sngAux) > 0 Then
            Else 'registro nao foi atualizado!
                blnFltSave = True
            End If
            '======================================================================================
            sngAux = Convert.ToSingle(Math.Round(nUpDwnVSeg.Value, pintPDecimal))
            If sngAux < 0 Then
                sngAux = 65536 - (sngAux * -1)
            End If
            If Mod_WUI101.MDBFunInt_UpdateConfigWUI101("BURVAL", sngAux) > 0 Then
            Else 'registro nao foi atualizado!
                blnFltSave = True
            End If
            '======================================================================================
            sngAux = Convert.ToSingle(Math.Round(nUpDwnZero.Value, pintPDecimal))
            If sngAux < 0 Then
                sngAux = 65536 - (sngAux * -1)
            End If
            If Mod_WUI101.MDBFunInt_UpdateConfigWUI101("OUTZRADJ", sngAux) > 0 Then
            Else 'registro nao foi atualizado!
                blnFltSave = True
            End If
            '======================================================================================
            sngAux = Convert.ToSingle(Math.Round(nUpDwnSpan.Value, pintPDecimal))
            ' This uses the same negative encoding as the fields above, written on one line.
            If sngAux < 0 Then sngAux = 65536 - (sngAux * -1)
            If Mod_WUI101.MDBFunInt_UpdateConfigWUI101("OUTSPADJ", sngAux) > 0 Then
            Else 'registro nao foi atualizado!
                blnFltSave = True
            End If
            ' The flag is checked only after all six writes, so a failure is reported once, at the
            ' end.
            If blnFltSave = True Then
                FunblnSaveDBCtrlRetrans = False
                Exit Function
            End If
        Catch ex As Exception
            ' Rows written before the exception are not rolled back; only the return value signals
            ' the failure.
            FunblnSaveDBCtrlRetrans = False
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Update the controls for Retransmission
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        Dim intAuxID As Integer = 0
        Dim strAuxIDName As String = ""

        'verifica ID do equipamento e seu respectivo nome
        Sub_GetIDandNomeEqui(intAuxID, strAuxIDName)
        ' Sub_InicializaWUI101 leaves these two disabled, so loading the retransmission values is
        ' what makes them editable.
        nUpDwnLHigh.Enabled = True
        nUpDwnLLow.Enabled = True

        ' The table name is built from the equipment name returned by Sub_GetIDandNomeEqui, so
        ' each equipment model reads its own "_Config" table.
        Dim strQuery As String = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'RTTYP' ;"
        ' A result of -1 is treated as "not found", and the controls keep their current values.
        Dim sngAux As Single = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

        If sngAux <> -1 Then
            ' This reverses the save mapping, e.g. 2 gives Faixa 1 and Referencia 0. Values other
            ' than 0 to 3 leave both combos unchanged.
            If sngAux = 0 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 0
            ElseIf sngAux = 1 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 1
            ElseIf sngAux = 2 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 0
            ElseIf sngAux = 3 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 1
            End If
        Else
        End If

        Dim intAuxTemp As Integer = 0

        strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'RTMAX' ;"
        sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

        If sngAux <> -1 Then
            ' The clamp keeps the CInt conversion within the 16-bit range used for the sign test.
            ' The value assigned below is still computed from sngAux itself.
            If (sngAux > 65535) Then 'big problema ó!!! 
                intAuxTemp = 65535
            Else
                intAuxTemp = CInt(sngAux)
            End If

            ' Bit 15 marks a stored negative. For example, 65531 has it set and gives -(65536 -
            ' 65531) = -5, while 300 does not and is shown as 300. A result outside the control's
            ' Minimum/Maximum throws, and since this method has no Try, the exception reaches the
            ' caller.
            If ((intAuxTemp And &H8000) = &H8000) Then
                nUpDwnLHigh.Value = CDec((-1 * (65536 - sngAux)))
            Else
                nUpDwnLHigh.Value = CDec(sngAux)
            End If
        Else
        End If

        Dim intAuxTEMP1 As Integer = 0

        ' RTMIN is decoded the same way as RTMAX, including the clamp and the bit-15 sign test.
        With nUpDwnLLow
            strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'RTMIN' ;"
            sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

            If sngAux <> -1 Then
                If (sngAux > 65535) Then 'big problema ó!!! 
                    intAuxTEMP1 = 65535
                Else
                    intAuxTEMP1 = CInt(sngAux)
                End If

                If ((intAuxTEMP1 And &H8000) = &H8000) Then
                    .Value = CDec((-1 * (65536 - sngAux)))
                Else
                    .Value = CDec(sngAux)
                End If

            Else
            End If
        End With
        Dim intAuxTEM2 As Integer = 0
        ' The safe value (BURVAL) is decoded with the same 16-bit sign rule.
        With nUpDwnVSeg
            strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'BURVAL' ;"
            sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

            If sngAux <> -1 Then
                If (sngAux > 65535) Then 'big problema ó!!! 
                    intAuxTEM2 = 65535
                Else
                    intAuxTEM2 = CInt(sngAux)
                End If

                If ((intAuxTEM2 And &H8000) = &H8000) Then
                    .Value = CDec((-1 * (65536 - sngAux)))
                Else
                    .Value = CDec(sngAux)
                End If

            Else
            End If
        End With
        Dim intAuxTEM3 As Integer = 0
        ' The zero adjustment (OUTZRADJ) uses the same decode.
        With nUpDwnZero
            strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'OUTZRADJ' ;"
            sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

            If sngAux <> -1 Then
                If (sngAux > 65535) Then 'big problema ó!!! 
                    intAuxTEM3 = 65535
                Else
                    intAuxTEM3 = CInt(sngAux)
                End If

                If ((intAuxTEM3 And &H8000) = &H8000) Then
                    .Value = CDec((-1 * (65536 - sngAux)))
                Else
                    .Value = CDec(sngAux)
                End If
            Else
            End If
        End With

        Dim intAuxTEMP4 As Integer = 0
        ' The span adjustment (OUTSPADJ) uses the same decode.
        With nUpDwnSpan
            strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] WHERE Mnemonico = 'OUTSPADJ' ;"
            sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

            If sngAux <> -1 Then
                If (sngAux > 65535) Then 'big problema ó!!! 
                    intAuxTEMP4 = 65535
                Else
                    intAuxTEMP4 = CInt(sngAux)
                End If

                If ((intAuxTEMP4 And &H8000) = &H8000) Then
                    .Value = CDec((-1 * (65536 - sngAux)))
                Else
                    .Value = CDec(sngAux)
                End If
            Else
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills the sensor, decimal-point and alarm-condition lists from Trab.mdb and Constante.mdb.
    ''' It also trims alarm options when the connected firmware is older. Any exception is shown
    ''' in a message, and the rest of the list setup is skipped. The menu and toolbar adjustment at
    ''' the end still runs.
    ''' </summary>
    Public Sub Sub_InicializaWUI101()
        Dim strlsAlarm As String
        Dim strAuxMnemonico As String
        Dim strAuxValor As String
        Dim oConnect As OleDbConnection
        Dim oCommand As OleDbCommand
        Dim strAuxNomeIDName As String
        Dim intAuxID As Integer
        Dim oRDR As OleDbDataReader
        Dim strAuxTempConst As String

        Dim MyReaderWUI101 As OleDbDataReader
        Dim MyReaderWUI101_C As OleDbDataReader 'CAlarme
        Dim MyReaderWUI100_D As OleDbDataReader

        'variaveis para armazenar a versão do firmware
        Dim intVerMaior As Integer
        Dim intVerMenor As Integer
        Dim intRevisao As Integer

        Try
            ''Carrega as informações de idioma
            strlsAlarm = GetStrings(392 + gintLanguage)



            strAuxMnemonico = Nothing

            ' One connection and one command object are reused, first for Trab.mdb and then for
            ' Constante.mdb.
            oConnect = New OleDbConnection
            oCommand = New OleDbCommand

            ''===========================================================

            oConnect.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb")

            Dim MyCon As ConnectionState = oConnect.State

            ' Trab.mdb is opened to read the active equipment record.
            If oConnect.State = ConnectionState.Closed Then oConnect.Open()
            ''===========================================================
            oCommand.Connection = oConnect


            ''Le a tabela Equipamento do Trab.mdb para pegar o Id do Cfg ativo
            ''===================================================================================
            intAuxID = 0
            strAuxNomeIDName = ""
            'verifica ID do equipamento e seu respectivo nome
            Sub_GetIDandNomeEqui(intAuxID, strAuxNomeIDName)


            ' Only the first row of Equipamento is read. Its EqId and Nome replace the values from
            ' Sub_GetIDandNomeEqui. If the table is empty, Read returns False, Item throws, and
            ' the Catch handles it.
            strAuxMnemonico = "SELECT * FROM Equipamento ; "

            oCommand.CommandText = strAuxMnemonico
            oRDR = oCommand.ExecuteReader()

            oRDR.Read() 'lê o 1o registro

            intAuxID = CInt(oRDR.Item("EqId"))
            strAuxNomeIDName = CStr(oRDR.Item("Nome"))
            ' Builds the global equipment label as the name, then "/V", then the integer version;
            ' a Versao of 3 gives "<Nome>/V3".
            gstrEquip = oRDR.Item("Nome") & "/V" & CInt(oRDR.Item("Versao"))

            oRDR.Close()
            ' The connection must be closed before the next line changes its ConnectionString,
            ' because an open OleDbConnection rejects that change.
            oConnect.Close()
            ''===================================================================================


            ''===========================================================================================================
            ''MONTA STR de conexão do CONSTANTE.mdb
            oConnect.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb")

            MyCon = oConnect.State

            ' From here on, every query runs against Constante.mdb.
            If oConnect.State = ConnectionState.Closed Then oConnect.Open()
            oCommand.Connection = oConnect
            ''===========================================================================================================

            'only load tables if not Online, otherwise the data will be erased
            strAuxTempConst = "" 'apaga as info Mnemonico e valor
            ''=======================================================
            strAuxTempConst = strAuxNomeIDName & "_Modbus"

            ' The "<Nome>_Modbus" table is copied into Trab.mdb only when the monitoring toolbar
            ' button is unchecked and gintOnLineStatus is exactly 0.
            If (frmMain._tbToolBar_Monitoracao.Checked = False) And (gintOnLineStatus = 0) Then

                ModSub_CopiaTabela(strAuxTempConst, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strAuxTempConst)
            End If
            ''=======================================================
            strAuxValor = ""

            ''Carrega o TIPO DO SENSOR DA PAG1
            cmbTipoSensor.Items.Clear()

            ' Sensor names come from Equip_Detail rows whose Index equals the equipment ID,
            ' ordered by TipoSensor. Null names are skipped, so a combo index can differ from the
            ' row position.
            strAuxMnemonico = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(intAuxID) _
            & " ORDER BY TipoSensor ASC "

            oCommand.CommandText = strAuxMnemonico
            MyReaderWUI101 = oCommand.ExecuteReader()

            While MyReaderWUI101.Read()
                If IsDBNull(MyReaderWUI101.Item("NomeSensor")) = False Then
                    cmbTipoSensor.Items.Add(MyReaderWUI101.Item("NomeSensor"))
                End If
            End While


            MyReaderWUI101.Close()


            ' The decimal-point formats are listed in the order the provider returns Ponto_Decimal
            ' rows, since the query has no ORDER BY.
            cmbPontoDecimal.Items.Clear()
            ''carrega o PONTO DECIMAL

            strAuxMnemonico = "SELECT * FROM Ponto_Decimal ; "
            oCommand.CommandText = strAuxMnemonico

            MyReaderWUI100_D = oCommand.ExecuteReader()
            While MyReaderWUI100_D.Read()
                If IsDBNull(MyReaderWUI100_D.Item("Formato")) = False Then
                    cmbPontoDecimal.Items.Add(MyReaderWUI100_D.Item("Formato"))
                End If
            End While

            MyReaderWUI100_D.Close()

            ' The alarm column is chosen by appending the language suffix from GetStrings(392 +
            ' gintLanguage) to "CondAlarme". Rows are sorted by INDEX, so combo positions follow
            ' that column.
            strAuxMnemonico = "SELECT * FROM " & strAuxNomeIDName & "_CAlarme " & "ORDER BY [INDEX] ASC ; "

            oCommand.CommandText = strAuxMnemonico

            ' Both alarm combos are cleared and then filled with identical lists, so one index
            ' means the same condition on either alarm.
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            MyReaderWUI101_C = oCommand.ExecuteReader()

            While MyReaderWUI101_C.Read()
                If Not (IsDBNull(MyReaderWUI101_C.Item("CondAlarme" & strlsAlarm))) Then
                    fcmbCondAlarme(1).Items.Add(MyReaderWUI101_C.Item("CondAlarme" & strlsAlarm))
                    fcmbCondAlarme(2).Items.Add(MyReaderWUI101_C.Item("CondAlarme" & strlsAlarm))
                End If
            End While
            ''Referente aos relés 5,6 e 7
            If ((gintOnLineStatus And 1) <> 0 And intAuxID = 22) Then 'On-Line
                ' The version fields are reset before the call, so values not set by
                ' FunGetFirmwareVersion compare as 0.
                intVerMaior = 0
                intVerMenor = 0
                intRevisao = 0
                FunGetFirmwareVersion(intVerMaior, intVerMenor, intRevisao)
                ' Runs when the firmware is older than 1.2.26, e.g. 1.2.25; 1.2.26 or 2.0.0 skip
                ' this block. Items are removed from index 9 down to 7 so that earlier removals
                ' don't shift later targets. Each combo needs at least 10 items, or RemoveAt
                ' throws and the Catch takes over.
                If Not (intVerMaior > 1 Or (intVerMaior = 1 And intVerMenor > 2) Or (intVerMaior = 1 And intVerMenor = 2 And intRevisao >= 26)) Then
                    fcmbCondAlarme(1).Items.RemoveAt(9)
                    fcmbCondAlarme(1).Items.RemoveAt(8)
                    fcmbCondAlarme(1).Items.RemoveAt(7)

                    fcmbCondAlarme(2).Items.RemoveAt(9)
                    fcmbCondAlarme(2).Items.RemoveAt(8)
                    fcmbCondAlarme(2).Items.RemoveAt(7)

                    ' On this older firmware, the relay configuration is unchecked and its group
                    ' boxes are hidden.
                    configRele1.CheckState = System.Windows.Forms.CheckState.Unchecked
                    configRele2.CheckState = System.Windows.Forms.CheckState.Unchecked

                    gbConfigRele1.Visible = False
                    gbConfigRele2.Visible = False
                    ' Reached only below 1.2.26. Firmware older than 1.2.25, e.g. 1.2.24, also
                    ' loses items 6 to 4, so a 10-item list keeps indexes 0 to 3.
                    If Not (intVerMaior > 1 Or (intVerMaior = 1 And intVerMenor > 2) Or (intVerMaior = 1 And intVerMenor = 2 And intRevisao >= 25)) Then
                        fcmbCondAlarme(1).Items.RemoveAt(6)
                        fcmbCondAlarme(1).Items.RemoveAt(5)
                        fcmbCondAlarme(1).Items.RemoveAt(4)

                        fcmbCondAlarme(2).Items.RemoveAt(6)
                        fcmbCondAlarme(2).Items.RemoveAt(5)
                        fcmbCondAlarme(2).Items.RemoveAt(4)
                    End If
                End If
            End If
            ' The reader is closed only after trimming, so an exception above leaves it for the
            ' Catch to close.
            MyReaderWUI101_C.Close()

            ' The burn-out types are fixed strings, not read from a database.
            cmbTipoBurnOut.Items.Add("Off")
            cmbTipoBurnOut.Items.Add("Low")
            cmbTipoBurnOut.Items.Add("High")
            cmbTipoBurnOut.Items.Add("Low e High")
            'configurações Transmissão
            cmbTRFaixa.Items.Clear()
            ' This order matches the RTTYP mapping in the save and load methods: index 0 is 0-20
            ' mA/0-10 V and index 1 is 4-20 mA/2-10 V.
            cmbTRFaixa.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa.Items.Add("4-20 mA/2-10 V")

            cmbTRReferencia.Items.Clear()
            ' The two reference texts come from the language table at offsets 18 and 19. Their
            ' positions 0 and 1 feed the RTTYP code.
            cmbTRReferencia.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia.Items.Add(GetStrings(19 + gintLanguage))

            ' These stay disabled until SubUpdateCtrlRetrans enables them.
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False

            ' Releases the objects on the normal path; the Catch does the same if an exception is
            ' thrown.
            oConnect.Close()
            oConnect.Dispose()
            oCommand.Dispose()

        Catch ex As Exception
            ' Objects not yet created are Nothing and are skipped. Closing a reader that is
            ' already closed does nothing harmful.
            MsgBox("Erro: " & ex.Message)
            If oRDR IsNot Nothing Then oRDR.Close()
            If MyReaderWUI101 IsNot Nothing Then MyReaderWUI101.Close()
            If MyReaderWUI100_D IsNot Nothing Then MyReaderWUI100_D.Close()
            If MyReaderWUI101_C IsNot Nothing Then MyReaderWUI101_C.Close()
            If oConnect IsNot Nothing Then
                oConnect.Close()
                oConnect.Dispose()
            End If
            If oCommand IsNot Nothing Then oCommand.Dispose()
        End Try

        ' This sits after the Try block, so the menu and toolbar are adjusted even when loading
        ' failed.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub
    ''' <summary>
    ''' Loads the totalizer rows (ENABLE, PREDET, TOTCOUNT, TOTTEMP, RESET, MODO) from Trab.mdb into
    ''' their controls. Any -1 result leaves the matching control unchanged.
    ''' </summary>
    Public Sub Sub_UPDTotControlsWUI101T()
        Dim intAuxID As Integer = 0
        Dim strAuxIDName As String = ""
        Dim strQuery As String
        Dim sngAux As Single

        Sub_GetIDandNomeEqui(intAuxID, strAuxIDName)  'verifica ID do equipamento e seu respectivo nome

        ''activa/desactiva o totalizador
        strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'ENABLE' ;"
        sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

        If sngAux <> -1 Then
            ' Bit 0 is tested before bit 1, so a value of 3 selects "enabled". A value of 2
            ' selects digital disable, and 0 selects disable.
            If ((CLng(sngAux) And 1) = 1) Then
                optHabilitaTot.Checked = True
            ElseIf ((CLng(sngAux) And 2) = 2) Then
                optDesabilitaTotDig.Checked = True
            Else
                optDesabilitaTot.Checked = True
            End If
        Else
        End If

        ''modo pré determinação do totalizador
        strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'PREDET' ;"
        sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

        If sngAux <> -1 Then
            ' Only bit 0 matters here: odd values select automatic preset and even values select
            ' manual.
            If ((CLng(sngAux) And 1) = 1) Then
                optPreDeterAuto.Checked = True
            Else
                optPreDeterManual.Checked = True
            End If
        Else
        End If

        ' tempo de contagem
        strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'TOTCOUNT' ;"
        sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

        If sngAux <> -1 Then
            ' The value is assigned without a range check. A number outside the control's limits
            ' throws, and no Try catches it here.
            nUD_TOT_COUNT.Value = CDec(sngAux)
        Else
        End If

        ' tempo de integração
        strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'TOTTEMP' ;"
        sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

        If sngAux <> -1 Then
            ' The integration time is assigned directly, so it follows the same range rule as the
            ' count time.
            nUD_Tot_Tempo.Value = CDec(sngAux)
        Else
        End If

        ''Habilita o reset do totalizador
        strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'RESET' ;"
        sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

        If sngAux <> -1 Then
            ' The stored number is used as the list position. CInt rounds it, and a position
            ' beyond the list's items throws.
            cbbResetaTot.SelectedIndex = CInt(sngAux)
        Else
        End If

        ''Define o modo operacão do totalizador
        strQuery = "SELECT * FROM [" & strAuxIDName & "_Config] " & "WHERE Mnemonico = 'MODO' ;"
        sngAux = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), strQuery, "Mnemonico")

        If sngAux <> -1 Then
            ' Only 0 (totalizer) and 1 (counter) are handled; any other stored value leaves both
            ' options as they were.
            If sngAux = 0 Then
                optModoTotalizador.Checked = True
            ElseIf sngAux = 1 Then
                optModoContador.Checked = True
            End If
        Else
        End If
    End Sub

#End Region

End Class
