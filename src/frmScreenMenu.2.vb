' Edits the animation settings of one control on a screen: its enabled flag, its linked Modbus
' variable, its scale limits and its label text, stored in the TelaControleDef row for the
' globally selected screen index, control type and instance. The constructor fills the variable
' combo from that screen's Modbus table, loads the saved row into the controls, then sets the
' captions. OK writes the row back and, if that screen's form is open, updates the matching widget
' and repaints it. Option Compare Text makes the string = comparisons case-insensitive, both when
' matching Var1 to a combo item and when matching widget device names.
Option Compare Text

Public Class frmScreenMenu

    Private Sub cmdEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub cmdDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()


    End Sub


    Private Sub frmScreenMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Builds a two-column table of Modbus addresses and mnemonics, sorted by address, hands it to
    ''' the combo, then restores the saved selection.
    ''' </summary>
    Private Sub Sub_LoadCombobox()
        Dim intTelaID As Integer = Nothing
        Dim strTelaName As String = ""

        Sub_GetIDandNomeEqui(intTelaID, strTelaName)

        Dim dtTemp As New DataTable("Modbus")
        dtTemp.Columns.Add("Endereco", Type.GetType("System.String"))
        dtTemp.Columns.Add("Mnemonico", Type.GetType("System.String"))

        '// pegando os dados do SQL
        Dim db As DAO.Recordset
        Dim strCommand As String
        Dim objRow As DataRow
        ' The table name is the screen name plus "_Modbus", so a screen named X reads from
        ' [X_Modbus].
        strCommand = "SELECT * FROM [" & strTelaName & "_" & "Modbus" & "] " & _
                    "ORDER BY [Modbus_End]" & " ASC ; "
        db = gdbTrab.OpenRecordset(strCommand)
        ' With an empty table the combo ends up with no items, so no saved Var1 can be matched
        ' later.
        If db.EOF = False Then
            Do While Not db.EOF
                objRow = dtTemp.NewRow()
                objRow("Endereco") = db.Fields("Modbus_End").Value
                objRow("Mnemonico") = db.Fields("Mnemonico").Value
                dtTemp.Rows.Add(objRow)
                db.MoveNext()
            Loop
        End If
        db.Close()

        '//definindo a fonte de dados
        cmbGetVariable.SelectedIndex = -1
        cmbGetVariable.Items.Clear()
        cmbGetVariable.LoadingType = MTGCComboBox.CaricamentoCombo.ADO_DAO_DB
        cmbGetVariable.SourceDataString = New String() {"Endereco", "Mnemonico"}
        cmbGetVariable.SourceDataTable = dtTemp
        dtTemp.Dispose()

        ' This runs only after the combo has its items, because the saved Var1 is shown by
        ' selecting its item.
        Sub_AtualizaControls()

    End Sub


    ''' <summary>
    ''' Copies the saved row into the controls, using Min 0, Max 100 and text "Var" for null fields;
    ''' any error is swallowed and the controls keep their designer values.
    ''' </summary>
    Private Sub Sub_AtualizaControls()
        Dim dbNew As DAO.Recordset
        Dim strCommand As String
        Try
            strCommand = "SELECT * FROM TelaControleDef " & _
                "WHERE IndiceTela = " & gstrucSelectedControl.Tela & _
                " AND Tipo = " & gstrucSelectedControl.sintTipoControl & _
                " AND Instancia = " & gstrucSelectedControl.sintInstancia & "; "

            dbNew = gdbTrab.OpenRecordset(strCommand)
            ' With no matching row nothing is changed.
            If dbNew.EOF = False Then
                ' Changing Checked here also raises chkAnimate_CheckedChanged, which applies the
                ' same enabling rule.
                If CBool(dbNew.Fields("Habilitado").Value) Then
                    gbEditar.Enabled = True
                    chkAnimate.Checked = True

                    ' Type 5 is drawn as a stop light in cmdOk_Click and has no scale, so its
                    ' limit boxes stay disabled.
                    If gstrucSelectedControl.sintTipoControl = 5 Then
                        txtLimMax.Enabled = False
                        txtLimMin.Enabled = False
                    Else
                        txtLimMax.Enabled = True
                        txtLimMin.Enabled = True
                    End If
                Else
                    gbEditar.Enabled = False
                    chkAnimate.Checked = False
                End If
                ' A linear search on the first item column; if nothing matches, the selection
                ' stays at -1 from Sub_LoadCombobox.
                If IsDBNull(dbNew.Fields("Var1").Value) = False Then
                    For intItem As Integer = 0 To cmbGetVariable.Items.Count - 1
                        If CStr(cmbGetVariable.Items(intItem).Col1) = CStr(dbNew.Fields("Var1").Value) Then
                            cmbGetVariable.SelectedIndex = intItem
                            Exit For
                        End If
                    Next
                End If
                If IsDBNull(dbNew.Fields("Min").Value) = False Then
                    txtLimMin.Text = dbNew.Fields("Min").Value
                Else
                    txtLimMin.Text = 0
                End If

                If IsDBNull(dbNew.Fields("Max").Value) = False Then
                    txtLimMax.Text = dbNew.Fields("Max").Value
                Else
                    txtLimMax.Text = 100
                End If

                If IsDBNull(dbNew.Fields("NVar").Value) = False Then
                    txtTexto.Text = dbNew.Fields("NVar").Value
                Else
                    txtTexto.Text = "Var"
                End If
            End If
            dbNew.Close()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The combo must be filled first because its loader ends by restoring the saved selection.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Sub_LoadCombobox()
        sub_UpdateLanguage_frmScreenMenu()
    End Sub

    ''' <summary>
    ''' Each caption index is a fixed base plus gintLanguage; with gintLanguage 0 the title uses 619
    ''' and lblTexto uses 624. An error stops at that caption and leaves the later ones unchanged.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmScreenMenu()
        Try
            Me.Text = GetStrings(619 + gintLanguage)
            chkAnimate.Text = GetStrings(620 + gintLanguage)
            lblVar.Text = GetStrings(621 + gintLanguage)
            lblLimMin.Text = GetStrings(622 + gintLanguage)
            lblLimMax.Text = GetStrings(623 + gintLanguage)
            lblTexto.Text = GetStrings(624 + gintLanguage)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Uses the same key query as Sub_AtualizaControls; when animation is checked every field is
    ''' validated and saved, otherwise only Habilitado is cleared.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Dim dbNew As DAO.Recordset
        Dim strCommand As String
        Try
            strCommand = "SELECT * FROM TelaControleDef " & _
                "WHERE IndiceTela = " & gstrucSelectedControl.Tela & _
                " AND Tipo = " & gstrucSelectedControl.sintTipoControl & _
                " AND Instancia = " & gstrucSelectedControl.sintInstancia & "; "

            dbNew = gdbTrab.OpenRecordset(strCommand)
            If dbNew.EOF = False Then
                ' Edit must precede the field writes, and nothing is stored until Update runs.
                dbNew.Edit()
                If chkAnimate.Checked = True Then
                    dbNew.Fields("Habilitado").Value = True

                    ' Without a selection an existing Var1 is kept; only when both are empty is
                    ' the first item forced, which needs the list to hold at least one item.
                    If IsNothing(cmbGetVariable.SelectedItem) = False Then
                        dbNew.Fields("Var1").Value = cmbGetVariable.SelectedItem.Col1
                    Else
                        If IsDBNull(dbNew.Fields("Var1").Value) = True Then
                            MsgBox("É necessário selecionar um registro!", MsgBoxStyle.Critical)
                            cmbGetVariable.SelectedIndex = 0
                            dbNew.Fields("Var1").Value = cmbGetVariable.SelectedItem.Col1
                        End If
                    End If

                    ' Invalid input is replaced by the default, shown in the box and saved, so the
                    ' dialog never stores non-numeric limits.
                    If IsNumeric(txtLimMin.Text) = True Then
                        dbNew.Fields("Min").Value = txtLimMin.Text
                    Else
                        MsgBox("O campo Limite Mínimo contém valor errado.", MsgBoxStyle.Critical)
                        txtLimMin.Text = 0
                        dbNew.Fields("Min").Value = txtLimMin.Text
                    End If

                    If IsNumeric(txtLimMax.Text) = True Then
                        dbNew.Fields("Max").Value = txtLimMax.Text
                    Else
                        MsgBox("O campo Limite Máximo contém valor errado.", MsgBoxStyle.Critical)
                        txtLimMax.Text = 100
                        dbNew.Fields("Max").Value = txtLimMax.Text
                    End If


                    ' Only an empty string is rejected; text of spaces is accepted.
                    If txtTexto.Text.Length > 0 Then
                        dbNew.Fields("NVar").Value = txtTexto.Text
                    Else
                        MsgBox("O campo Variável contém valor errado.", MsgBoxStyle.Critical)
                        txtTexto.Text = "Var"
                        dbNew.Fields("NVar").Value = txtTexto.Text
                    End If


                    ' The record is written before the open screen is updated. If updating the
                    ' widget throws, the saved values still stay in place.
                    dbNew.Update()
                    dbNew.Close()

                    ' The open screen form is looked up by name, so screen index 3 gives "Tela_3";
                    ' F stays Nothing when that screen is not open and the widget step is skipped.
                    Dim F As Form
                    If Not IsNothing(MGE_GetFormOpened("Tela_" & gstrucSelectedControl.Tela)) Then
                        F = CType(MGE_GetFormOpened("Tela_" & gstrucSelectedControl.Tela), Form)
                    End If
                    If Not IsNothing(F) Then
                    ' Searches all nested controls and takes the first VBWidgetWin1, so the screen
                    ' must contain at least one.
                    Dim VBWidgetWin As GraphicsServer.GSNet.Widgets.VBWidgetWin = F.Controls.Find("VBWidgetWin1", True)(0)

                    If gstrucSelectedControl.sintTipoControl = 1 Or _
                        gstrucSelectedControl.sintTipoControl = 2 Or _
                        gstrucSelectedControl.sintTipoControl = 3 Or _
                        gstrucSelectedControl.sintTipoControl = 4 Or _
                        gstrucSelectedControl.sintTipoControl = 5 Then
                        ' objGauge is an untyped Object, so the member calls below are resolved at
                        ' run time against whatever device the search finds.
                        Dim objGauge
                        Dim stgTotalName As String = ""
                        If gstrucSelectedControl.sintTipoControl = 1 Then
                            stgTotalName = "Meter_S_"
                            objGauge = CType(objGauge, GraphicsServer.GSNet.Widgets.Meter)
                        ElseIf gstrucSelectedControl.sintTipoControl = 2 Then
                            stgTotalName = "Meter_I_"
                            objGauge = CType(objGauge, GraphicsServer.GSNet.Widgets.Meter)
                        ElseIf gstrucSelectedControl.sintTipoControl = 3 Then
                            stgTotalName = "Termo_"
                            objGauge = CType(objGauge, GraphicsServer.GSNet.Widgets.Thermometer)
                        ElseIf gstrucSelectedControl.sintTipoControl = 4 Then
                            stgTotalName = "Gauge_V_"
                            objGauge = CType(objGauge, GraphicsServer.GSNet.Widgets.Gauge)
                        ElseIf gstrucSelectedControl.sintTipoControl = 5 Then
                            stgTotalName = "Stop_"
                            objGauge = CType(objGauge, GraphicsServer.GSNet.Widgets.StopLight)
                        End If

                        '//carregando o objeto "Meter/Thermo/Gauge"
                        Try
                            ' The device name is the prefix plus the instance, so type 2 instance
                            ' 3 looks for "Meter_I_3". If nothing matches, the calls below fail
                            ' and the outer Catch reports it after the record is already saved.
                            For Each d As Object In VBWidgetWin.Widget.DeviceList
                                If d.devicename = stgTotalName & gstrucSelectedControl.sintInstancia Then
                                    objGauge = d
                                    Exit For
                                End If
                            Next
                        Catch ex As Exception

                        End Try

                        '// atualizando a descrição 
                        CType(objGauge.BorderLabelList.Item(0), GraphicsServer.GSNet.Widgets.WidgetBorderLabel).Text = txtTexto.Text

                        '//inicializando o objeto
                        If gstrucSelectedControl.sintTipoControl = 1 Or gstrucSelectedControl.sintTipoControl = 2 Then
                            ' The needle goes back to 0 so the display restarts inside the new
                            ' range.
                            CType(objGauge.NeedleList().Item(0), GraphicsServer.GSNet.Widgets.NeedleBase).Value = 0.0

                            If gstrucSelectedControl.sintTipoControl = 1 Then
                                ' Zone 1 spans from Max down to Min and zone 2 from Min up to Max;
                                ' with Min 0 and Max 100, zone 1 starts at 100 and ends at 0, and
                                ' zone 2 starts at 0 and ends at 100. The text values are
                                ' converted at run time.
                                Dim zone1 As GraphicsServer.GSNet.Widgets.MeterZone = objGauge.MeterZoneList(0)
                                Dim zone2 As GraphicsServer.GSNet.Widgets.MeterZone = objGauge.MeterZoneList(1)
                                zone1.ValueEnd = txtLimMin.Text
                                zone1.ValueStart = txtLimMax.Text
                                zone2.ValueEnd = txtLimMax.Text
                                zone2.ValueStart = txtLimMin.Text
                            End If

                            objGauge.ScaleValueMax = txtLimMax.Text
                            objGauge.ScaleValueMin = txtLimMin.Text
                        End If
                        If gstrucSelectedControl.sintTipoControl = 3 Then
                            objGauge.ScaleValueMax = txtLimMax.Text
                            objGauge.ScaleValueMin = txtLimMin.Text
                            objGauge.value = 0
                        End If
                        ' Type 4 resets two needles, so its NeedleList must hold at least two.
                        If gstrucSelectedControl.sintTipoControl = 4 Then
                            Dim needle As GraphicsServer.GSNet.Widgets.NeedleBase = objGauge.NeedleList().Item(0)
                            Dim needle2 As GraphicsServer.GSNet.Widgets.NeedleBase = objGauge.NeedleList().Item(1)
                            needle.Value = 0.0
                            needle2.Value = 0.0
                            objGauge.ScaleValueMax = txtLimMax.Text
                            objGauge.ScaleValueMin = txtLimMin.Text
                        End If
                        If gstrucSelectedControl.sintTipoControl = 5 Then
                            ' A stop light has no scale; only its first bulb is turned off.
                            CType(objGauge.BulbList(0), GraphicsServer.GSNet.Widgets.Bulb).IsActive = False
                        End If



                    End If

                    ' Repaints the open screen so the new label and scale appear at once.
                    F.Refresh()
                    End If
                Else
                    ' Var1, Min, Max and NVar are left as stored, so checking the box again later
                    ' shows the earlier values.
                    dbNew.Fields("Habilitado").Value = False
                    dbNew.Update()
                    dbNew.Close()
                End If
            Else
                ' With no matching row nothing is written, and the dialog still closes below.
                dbNew.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        ' The dialog always closes, even after an error, once the Catch above has shown it.
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Applies the same enabling rule as Sub_AtualizaControls. Unchecking leaves the limit boxes'
    ''' own Enabled flags as they were, but disabling the group blocks them anyway.
    ''' </summary>
    Private Sub chkAnimate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAnimate.CheckedChanged
        If chkAnimate.Checked = True Then
            gbEditar.Enabled = True
            If gstrucSelectedControl.sintTipoControl = 5 Then
                txtLimMax.Enabled = False
                txtLimMin.Enabled = False
            Else
                txtLimMax.Enabled = True
                txtLimMin.Enabled = True
            End If

        Else
            gbEditar.Enabled = False

        End If
    End Sub
End Class
