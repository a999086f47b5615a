' Moves the WMT305 retransmission-output and simulator settings between this form's controls and
' the equipment's <name>_Config table in Trab.mdb, and fills the form's lists when it starts up.
' The save functions turn combo indexes and signed limits into numbers before storing them. The
' Update subs read those numbers back and reverse the conversion. They treat -1 from
' MDBFunSng_GetValueFromConfig as no value and leave the controls as they were.
' Sub_InicializaWMT305 reads the equipment row and copies its Modbus table while offline. It then
' loads the combos from Constante.mdb and finally refreshes the alarm grid and the menus.
#Region "IMPORTAÇÕES"
Imports System.Data
Imports System.Data.OleDb
#End Region

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

#Region "TELECONTROLE RETRANSMISSÃO"
    '**********************************************************************
    '   Descrição:  Salva as informacões Retrans no Banco de Dados.
    '*********************************************************************
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean

        Dim blnRetorno As Boolean = True
        Dim fltAux As Single = 0

        Dim blnError1 As Boolean = False
        Dim blnError As Boolean = False

        Try
            Dim byAuxMin As Integer

            byAuxMin = 0

            ' When both combos are at index 0 the type is 0, and range index 1 with reference 0
            ' gives type 1. Any other pair keeps the default 0, so only the range combo's first
            ' two entries are told apart.
            If Me.cmbTRFaixa1.SelectedIndex = 0 And Me.cmbTRReferencia1.SelectedIndex = 0 Then
                byAuxMin = 0
            ElseIf Me.cmbTRFaixa1.SelectedIndex = 1 And Me.cmbTRReferencia1.SelectedIndex = 0 Then
                byAuxMin = 1
            End If

            ' A result above zero counts as success. A failure only sets blnError1, so RTMIN and
            ' RTMAX are still written and the outcome is decided after all three updates.
            If (MDBFunInt_UpdateConfigWMT305("RTTYP", byAuxMin) > 0) Then
            Else
                blnError1 = True
            End If
            fltAux = Me.nUDLowR1.Value
            ' Negative limits are stored as 16-bit two's complement. For example, -5 becomes 65536
            ' - 5 = 65531, which SubUpdateCtrlRetrans turns back into -5.
            If (fltAux < 0) Then
                fltAux = 65536 - (fltAux * -1)
            End If
            If (MDBFunInt_UpdateConfigWMT305("RTMIN", fltAux) > 0) Then
            Else
                blnError1 = True
            End If

            fltAux = Me.nUDHighR1.Value
            If (fltAux < 0) Then
                fltAux = 65536 - (fltAux * -1)
            End If
            If (MDBFunInt_UpdateConfigWMT305("RTMAX", fltAux) > 0) Then
            Else
                blnError1 = True
            End If

            ' Any failed update makes the function return False, and an exception anywhere does
            ' the same through the Catch.
            If blnError1 = True Then
                blnRetorno = False
                GoTo fim
            End If

        Catch ex As Exception
            blnRetorno = False
        End Try

fim:
        Return (blnRetorno)

    End Function

    ''' <summary>
    ''' Saves the second output range as RTTYP2, where index 1 stores 1 and anything else stores 0.
    ''' It returns False when the update fails or an exception is thrown.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans_2(ByVal pintPDecimal As Integer) As Boolean

        Dim blnRetorno As Boolean = True
        Dim blnError As Boolean = False

        Try
            Dim byAuxMax As Integer

            byAuxMax = 0

            If Me.cmbTRFaixa2.SelectedIndex = 0 Then
                byAuxMax = 0
            ElseIf Me.cmbTRFaixa2.SelectedIndex = 1 Then
                byAuxMax = 1
            End If

            ' Only one value is written here, so a failed update sets the result directly.
            If (MDBFunInt_UpdateConfigWMT305("RTTYP2", byAuxMax) > 0) Then
            Else
                blnRetorno = False
            End If

        Catch ex As Exception
            blnRetorno = False
        End Try

        Return (blnRetorno)

    End Function


    ''' <summary>
    ''' Restores RTTYP, RTMAX and RTMIN into the first retransmission controls, reversing the
    ''' conversion done by FunblnSaveDBCtrlRetrans.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        Dim strSQLQuery As String = ""
        Dim fltAux As Single = 0
        Dim intEqId As Integer = 0
        Dim strEquipName As String = ""
        Sub_GetIDandNomeEqui(intEqId, strEquipName)

        strSQLQuery = "SELECT * FROM [" & strEquipName & "_Config] " & _
        "WHERE Mnemonico = 'RTTYP' ;"

        fltAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLQuery, "Mnemonico")

        Dim ibaux As Integer = 0
        Dim intAux1 As Integer = 0
        Dim intAux2 As Integer = 0

        ' Only the low four bits choose the range. A -1 result is filtered by the next test, and
        ' any nibble other than 0 or 1 leaves both combos unchanged.
        ibaux = CInt(fltAux And &HF)

        If fltAux = -1 Then
        Else

            If (ibaux = 0) Then
                Me.cmbTRFaixa1.SelectedIndex = 0
                Me.cmbTRReferencia1.SelectedIndex = 0

            ElseIf (ibaux = 1) Then
                Me.cmbTRFaixa1.SelectedIndex = 1
                Me.cmbTRReferencia1.SelectedIndex = 0
            End If

        End If

        strSQLQuery = "SELECT * FROM [" & strEquipName & "_Config] " & _
            "WHERE Mnemonico = 'RTMAX' ;"
        fltAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLQuery, "Mnemonico")
        If (fltAux <> -1) Then
            ' The clamp to 65535 only feeds the sign-bit test. The value shown on the control
            ' still comes from fltAux.
            If fltAux > 65535 Then
                intAux1 = 65535
            Else
                intAux1 = CInt(fltAux)
            End If
            ' When bit 15 is set the limit is negative: a stored 65531 gives -(65536 - 65531) =
            ' -5, while a stored 1000 is shown unchanged.
            If (intAux1 And &H8000) = &H8000 Then
                Me.nUDHighR1.Value = -1 * (65536 - fltAux)
            Else
                Me.nUDHighR1.Value = fltAux
            End If
        Else
        End If

        strSQLQuery = "SELECT * FROM [" & strEquipName & "_Config] " & _
            "WHERE Mnemonico = 'RTMIN' ;"

        fltAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLQuery, "Mnemonico")
        ' RTMIN is decoded the same way as RTMAX.
        If (fltAux <> -1) Then
            If fltAux > 65535 Then
                intAux2 = 65535
            Else
                intAux2 = CInt(fltAux)
            End If
            If (intAux2 And &H8000) = &H8000 Then
                Me.nUDLowR1.Value = -1 * (65536 - fltAux)
            Else
                Me.nUDLowR1.Value = fltAux
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Restores the second range combo from RTTYP2 using the same low-nibble rule. The combo is
    ''' left untouched for -1 or for any nibble other than 0 or 1.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans_2()
        Dim strSQLQuery As String = ""
        Dim fltAux As Single = 0
        Dim intEqId As Integer = 0
        Dim strEquipName As String = ""

        Sub_GetIDandNomeEqui(intEqId, strEquipName)

        strSQLQuery = "SELECT * FROM [" & strEquipName & "_Config] " & _
            "WHERE Mnemonico = 'RTTYP2' ;"

        fltAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLQuery, "Mnemonico")
        Dim ibaux As Integer = 0

        ibaux = CInt(fltAux And &HF)

        If fltAux = -1 Then
        Else
            If (ibaux = 0) Then
                Me.cmbTRFaixa2.SelectedIndex = 0

            ElseIf (ibaux = 1) Then
                Me.cmbTRFaixa2.SelectedIndex = 1
            End If
        End If
    End Sub
#End Region

#Region "SIMULADOR RETRANSMISSAO"
    ''' <summary>
    ''' SSCO1 packs the simulator enable flag in bit 10 (&amp;H400) and ten times the track bar
    ''' position in the low ten bits.
    ''' </summary>
    Public Sub SubUpdateSimuladorRetransmissao1()
        Dim strSQLQuery As String = ""
        Dim fltAux As Single = 0
        Dim intEqId As Integer = 0
        Dim strEquipName As String = ""
        Dim byAux As Byte

        Sub_GetIDandNomeEqui(intEqId, strEquipName)

        strSQLQuery = "SELECT * FROM [" & strEquipName & "_Config] " & _
            "WHERE Mnemonico = 'SSCO1' ;"

        fltAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLQuery, "Mnemonico")

        If fltAux <> -1 Then
            ' Dividing the masked bit by 1024 gives 0 or 1. For example, 1274 = &H400 + 250 gives
            ' 1, which checks optSimRetHab and sets the track bar to 250 / 10 = 25.
            byAux = (fltAux And &H400) / 1024
            If (byAux = 0) Then
                Me.optSimRetDesa.Checked = True
                Me.trbRetValWMT.Value = (fltAux And &H3FF) / 10
            ElseIf (byAux = 1) Then
                Me.optSimRetHab.Checked = True
                Me.trbRetValWMT.Value = ((fltAux And &H3FF) / 10)

            End If
        End If

    End Sub

#End Region

#Region "Funções de grade e ID de equipamento"
    ''' <summary>
    ''' Fills the configuration form's lists and prepares its controls. The alarm grid and the menus
    ''' are refreshed afterwards.
    ''' </summary>
    Sub Sub_InicializaWMT305()

        Dim strStatement As String = Nothing
        Dim dbConexao As OleDbConnection = Nothing
        Dim dbComando As OleDbCommand = Nothing
        Dim dr As OleDbDataReader = Nothing

        Try
            Dim strAuxSql As String = GetStrings(392 + gintLanguage)

            dbConexao = New OleDbConnection
            dbComando = New OleDbCommand
            ' Trab.mdb is read first for the equipment row. The connection is closed before it is
            ' pointed at Constante.mdb, because an OleDbConnection's connection string can only be
            ' changed while it is closed.
            dbConexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            Dim State As ConnectionState = dbConexao.State

            If dbConexao.State = ConnectionState.Closed Then
                dbConexao.Open()
            End If
            dbComando.Connection = dbConexao

            Dim intEqId As Integer = 0
            Dim strEquipName As String = ""

            Sub_GetIDandNomeEqui(intEqId, strEquipName)

            strStatement = "SELECT * FROM Equipamento ; "
            dbComando.CommandText = strStatement
            dr = dbComando.ExecuteReader()
            ' Only the first Equipamento row is used. With an empty table the field reads throw,
            ' and control jumps to the Catch, which skips all the list loading below.
            dr.Read()
            intEqId = dr("EqId")
            Dim strNome As String = dr("Nome")
            ' gstrEquip joins the name and the version, so a Versao of 3 appends /V3 to the name.
            gstrEquip = dr("Nome") & "/V" & CInt(dr("Versao"))
            dr.Close()
            dbConexao.Close()

            dbConexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            State = dbConexao.State
            If dbConexao.State = ConnectionState.Closed Then
                dbConexao.Open()
            End If
            dbComando.Connection = dbConexao
            Dim sqlQuery As String = ""
            'procura dr com o nome do equipamento
            sqlQuery = strNome & "_Modbus"


            ' The <name>_Modbus table is copied from the constants database into the working one
            ' only when the monitoring toolbar button is unchecked and gintOnLineStatus is 0.
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
                Call ModSub_CopiaTabela(sqlQuery, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", sqlQuery)
            End If

            Dim strSQLQuery As String = ""

            'Carrega Ponto decimal (Potência)
            Me.cmbPontoDecimal.Items.Clear()
            ' The command now runs against Constante.mdb, so the decimal-point formats and alarm
            ' conditions come from the constants database. Null entries are skipped.
            strStatement = "SELECT * FROM Ponto_Decimal ; "
            dbComando.CommandText = strStatement
            dr = dbComando.ExecuteReader()
            While dr.Read()
                If (Not IsDBNull(dr("Formato"))) Then
                    cmbPontoDecimal.Items.Add(dr("Formato"))
                End If
            End While
            dr.Close()

            strStatement = "SELECT * FROM WMT305_CAlarme ; "
            dbComando.CommandText = strStatement
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            dr = dbComando.ExecuteReader()

            While dr.Read()
                ' The column name ends with a language-dependent suffix that GetStrings returns
                ' for the current gintLanguage. Both alarm condition combos receive the same list.
                If (Not IsDBNull(dr("CondAlarme" & strAuxSql))) Then
                    fcmbCondAlarme(1).Items.Add(dr("CondAlarme" & strAuxSql))
                    fcmbCondAlarme(2).Items.Add(dr("CondAlarme" & strAuxSql))
                End If
            End While
            dr.Close()

            cmbAl1Rele.Items.Add(GetStrings(501 + gintLanguage))
            cmbAl1Rele.Items.Add(GetStrings(502 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(504 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(505 + gintLanguage))

            cmbTRFaixa1.Items.Clear()

            ' The order of these items matters, because indexes 0 and 1 are the range codes
            ' written to RTTYP and RTTYP2 and restored by the Update subs.
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")
            cmbTRReferencia1.Items.Clear()
            ' The reference combo holds a single entry, so index 0 is the only reference that the
            ' save and load code handles.
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))
            nUDLowR1.Enabled = False
            nUDHighR1.Enabled = False

            cmbTRFaixa2.Items.Clear()
            cmbTRFaixa2.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa2.Items.Add("4-20 mA/2-10 V")


            'cmbPotencia1
            cmbPotencia1.Items.Add("-9")
            cmbPotencia1.Items.Add("-5")
            cmbPotencia1.Items.Add("-2")
            cmbPotencia1.Items.Add("0")
            cmbPotencia1.Items.Add("1")
            cmbPotencia1.Items.Add("2")
            'cmbPotencia2
            cmbPotencia2.Items.Add("-9")
            cmbPotencia2.Items.Add("-5")
            cmbPotencia2.Items.Add("-2")
            cmbPotencia2.Items.Add("0")
            cmbPotencia2.Items.Add("1")
            cmbPotencia2.Items.Add("2")
            Me.gbAlarme2.Visible = True
            cmbAl1Rele.Visible = True
            lblAl1Rele.Visible = True

        Catch ex As Exception
            ' Errors are only printed to the debug output. The Finally closes the reader and
            ' disposes the command and connection in either case.
            Debug.Print("Erro: " & ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Close()
            If dbComando IsNot Nothing Then dbComando.Dispose()
            If dbConexao IsNot Nothing Then dbConexao.Dispose()
        End Try

        ' The alarm grid refresh and the menu and toolbar adjustments run even when the loading
        ' above failed.
        Call Sub_AtualizaGridAlarmeWMT305()
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

#End Region

End Class
