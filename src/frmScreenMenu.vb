' Lets the user edit how one screen control is animated and apply the change to its widget. The
' control is picked by the shared gstrucSelectedControl (screen index, type, instance). New fills
' the variable combo from the equipment's Modbus table, then Sub_AtualizaControls shows the
' control's saved settings from TelaControleDef. cmdOk_Click writes the settings back to that same
' row and, if the screen form is open, updates the matching widget on it. Option Compare Text
' makes the string comparisons here ignore case, including the Col1 match and the device-name
' match.
Option Compare Text

Imports DAO
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Widgets
Imports GraphicsServer.GSNet.Charting

Public Class frmScreenMenu

    ''' <summary>
    ''' Closes the dialog without touching the database or any widget.
    ''' </summary>
    Private Sub cmdEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the dialog the same way, with no database or widget changes.
    ''' </summary>
    Private Sub cmdDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' All setup is done in New, so the Load event has nothing to do.
    ''' </summary>
    Private Sub frmScreenMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Builds an address/mnemonic table from the equipment's Modbus table and binds it to
    ''' cmbGetVariable. It then calls Sub_AtualizaControls, which needs the filled list to find the
    ''' saved variable.
    ''' </summary>
    Private Sub Sub_LoadCombobox()

        Dim recResultSet As DAO.Recordset
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim strsql As String

        ' The equipment name from this call becomes the table prefix; a name Eq1 gives the table
        ' [Eq1_Modbus].
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        Dim dtCombo As New System.Data.DataTable("Modbus")
        dtCombo.Columns.Add("Endereco", GetType(System.String))
        dtCombo.Columns.Add("Mnemonico", GetType(System.String))
        Dim dr As System.Data.DataRow
        ' Rows are sorted by Modbus_End ascending, so the combo lists addresses in that order.
        strsql = "SELECT * FROM [" & strNomeEqui & "_Modbus]" & " " & "ORDER BY [Modbus_End] ASC ; "
        recResultSet = gdbTrab.OpenRecordset(strsql, RecordsetTypeEnum.dbOpenDynaset)
        ' An empty Modbus table skips the loop, and the combo is bound to a table with no rows.
        If recResultSet.EOF = False Then
            Do While recResultSet.EOF = False
                dr = dtCombo.NewRow
                dr.Item("Endereco") = recResultSet.Fields("Modbus_End").Value
                dr.Item("Mnemonico") = recResultSet.Fields("Mnemonico").Value
                dtCombo.Rows.Add(dr)
                recResultSet.MoveNext()
            Loop
        End If
        recResultSet.Close()

        'carga los registros en el combo
        Me.cmbGetVariable.SelectedIndex = -1
        Me.cmbGetVariable.Items.Clear()
        Me.cmbGetVariable.LoadingType = MTGCComboBox.CaricamentoCombo.DaDataTable
        Me.cmbGetVariable.SourceDataString = New String() {"Endereco", "Mnemonico"}
        Me.cmbGetVariable.SourceDataTable = dtCombo
        dtCombo.Dispose()

        ' Must run after binding, because it selects the combo item that matches the stored Var1.
        Call Sub_AtualizaControls()
    End Sub

    ''' <summary>
    ''' Loads the selected control's TelaControleDef row into the form. Null columns fall back to
    ''' Min 0, Max 100 and text "Var". Any exception is swallowed, so the controls keep whatever
    ''' they held before.
    ''' </summary>
    Private Sub Sub_AtualizaControls()

        Try

            Dim strsql As String
            Dim recResultSet As DAO.Recordset

            ' The row is keyed by screen index, control type and instance; cmdOk_Click uses the
            ' same key.
            strsql = "SELECT * FROM TelaControleDef" & " " & _
                    "WHERE IndiceTela = " & gstrucSelectedControl.Tela & " AND " & _
                    "Tipo = " & gstrucSelectedControl.sintTipoControl & " AND " & _
                    "Instancia = " & gstrucSelectedControl.sintInstancia & "; "

            recResultSet = gdbTrab.OpenRecordset(strsql, RecordsetTypeEnum.dbOpenDynaset)

            If recResultSet.EOF = False Then

                ' Setting Checked also raises chkAnimate_CheckedChanged, which applies the same
                ' enable rules again.
                If recResultSet.Fields("Habilitado").Value = True Then
                    Me.gbEditar.Enabled = True
                    Me.chkAnimate.Checked = True
                    ' Type 5 is the stop light; cmdOk_Click only switches its bulb off and sets no
                    ' scale, so the limits are disabled.
                    If gstrucSelectedControl.sintTipoControl = 5 Then
                        Me.txtLimMax.Enabled = False
                        Me.txtLimMin.Enabled = False
                    Else
                        Me.txtLimMax.Enabled = True
                        Me.txtLimMin.Enabled = True
                    End If
                Else
                    ' Only the group box is disabled here; the limit boxes keep their previous
                    ' Enabled state inside it.
                    Me.gbEditar.Enabled = False
                    Me.chkAnimate.Checked = False
                End If

                ' A linear search compares both values as strings; a stored Var1 of 40001 selects
                ' the item whose Col1 is "40001". If nothing matches, the selection stays at -1.
                If IsDBNull(recResultSet.Fields("Var1").Value) = False Then
                    For intItem As Integer = 0 To Me.cmbGetVariable.Items.Count - 1
                        If CStr(Me.cmbGetVariable.Items(intItem).Col1) = CStr(recResultSet.Fields("Var1").Value) Then
                            Me.cmbGetVariable.SelectedIndex = intItem
                            Exit For
                        End If
                    Next
                End If

                If IsDBNull(recResultSet.Fields("Min").Value) = False Then
                    Me.txtLimMin.Text = recResultSet.Fields("Min").Value
                Else
                    Me.txtLimMin.Text = CStr(0)
                End If

                If IsDBNull(recResultSet.Fields("Max").Value) = False Then
                    Me.txtLimMax.Text = recResultSet.Fields("Max").Value
                Else
                    Me.txtLimMax.Text = CStr(100)
                End If
                If IsDBNull(recResultSet.Fields("NVar").Value) = False Then
                    Me.txtTexto.Text = recResultSet.Fields("NVar").Value
                Else
                    Me.txtTexto.Text = "Var"
                End If

            Else

            End If

            ' If no row was found, the form keeps its designer defaults and nothing else is
            ' changed.
            recResultSet.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The order matters: the combo must be filled, and the saved settings shown, before the
    ''' captions are translated.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Sub_LoadCombobox()
        sub_UpdateLanguage_frmScreenMenu()
    End Sub


    ''' <summary>
    ''' Each caption id is a fixed base plus gintLanguage, so the current language setting picks
    ''' which string entry is shown. Errors leave the designer captions in place.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmScreenMenu()
        Try
            Me.Text = GetStrings(619 + gintLanguage)
            Me.chkAnimate.Text = GetStrings(620 + gintLanguage)

            Me.lblVar.Text = GetStrings(621 + gintLanguage)
            Me.lblLimMin.Text = GetStrings(622 + gintLanguage)
            Me.lblLimMax.Text = GetStrings(623 + gintLanguage)
            Me.lblTexto.Text = GetStrings(624 + gintLanguage)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saves the form to the control's row, then updates the live widget on the open screen. The
    ''' dialog closes whether the save worked or not.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Try

            Dim recResultSet As DAO.Recordset
            Dim strsql As String
            Dim frm As Form
            Dim colection As Object
            Dim wg As Object
            Dim objVBWidget As VBWidgetWin
            Dim objWidget As Object
            Dim strwidget As String
            Dim objBorderLabel As GraphicsServer.GSNet.Widgets.WidgetBorderLabel

            strsql = "SELECT * FROM TelaControleDef" & " " & _
                    "WHERE IndiceTela = " & gstrucSelectedControl.Tela & " AND " & _
                    "Tipo = " & gstrucSelectedControl.sintTipoControl & " AND " & _
                    "Instancia = " & gstrucSelectedControl.sintInstancia & "; "

            recResultSet = gdbTrab.OpenRecordset(strsql, RecordsetTypeEnum.dbOpenDynaset)

            If recResultSet.EOF = False Then
                ' Edit must be called before assigning fields; the later Update call commits them.
                recResultSet.Edit()

                If chkAnimate.Checked = True Then
                    recResultSet.Fields("Habilitado").Value = True

                    ' A combo selection always wins. With no selection, a Var1 already stored is
                    ' kept as it is. Only a null Var1 forces the first list item.
                    If Not IsNothing(Me.cmbGetVariable.SelectedItem) Then
                        recResultSet.Fields("Var1").Value = Me.cmbGetVariable.SelectedItem.Col1()
                    Else
                        If IsDBNull(recResultSet.Fields("Var1").Value) = True Then
                            MsgBox("É necessário selecionar um registro!", vbCritical)
                            ' On an empty list this assignment throws; the outer Catch reports it
                            ' and the pending edit is not saved.
                            Me.cmbGetVariable.SelectedIndex = 0
                            recResultSet.Fields("Var1").Value = Me.cmbGetVariable.SelectedItem.Col1()
                        End If
                    End If

                    ' Invalid input is replaced, not rejected. For example, "abc" shows a message
                    ' and then saves 0 as Min.
                    If IsNumeric(Me.txtLimMin.Text) = True Then
                        recResultSet.Fields("Min").Value = Me.txtLimMin.Text
                    Else
                        MsgBox("O campo Limite Mínimo contém valor errado.", vbCritical)
                        Me.txtLimMin.Text = CStr(0)
                        recResultSet.Fields("Min").Value = Me.txtLimMin.Text
                    End If

                    If IsNumeric(Me.txtLimMax.Text) = True Then
                        recResultSet.Fields("Max").Value = Me.txtLimMax.Text
                    Else
                        MsgBox("O campo Limite Máximo contém valor errado.", vbCritical)
                        Me.txtLimMax.Text = CStr(100)
                        recResultSet.Fields("Max").Value = Me.txtLimMax.Text
                    End If

                    ' Empty text is replaced with "Var" before saving, so NVar is never stored
                    ' empty.
                    If Me.txtTexto.Text.Length > 0 Then
                        recResultSet.Fields("NVar").Value = Me.txtTexto.Text
                    Else
                        MsgBox("O campo Variável contém valor errado.", vbCritical)
                        Me.txtTexto.Text = "Var"
                        recResultSet.Fields("NVar").Value = Me.txtTexto.Text
                    End If

                    ' Update must come before Close, or the edited fields are discarded.
                    recResultSet.Update()

                    recResultSet.Close()

                    ' The screen form is looked up by name; screen index 3 gives "Tela_3".
                    If IsNothing(MGE_GetFormOpened("Tela_" & gstrucSelectedControl.Tela)) = False Then
                        frm = MGE_GetFormOpened("Tela_" & gstrucSelectedControl.Tela)
                    Else
                        ' With the screen closed there is no widget to update.
                        Exit Try
                    End If

                    ' Searches all nested controls and takes the first match named VBWidgetWin1 as
                    ' the screen's widget host.
                    colection = frm.Controls.Find("VBWidgetWin1", True)
                    wg = colection(0)
                    objVBWidget = CType(wg, VBWidgetWin)

                    ' Only types 1 to 5 have a widget mapping. Any other type skips straight to
                    ' the form refresh.
                    If gstrucSelectedControl.sintTipoControl = 1 Or gstrucSelectedControl.sintTipoControl = 2 Or gstrucSelectedControl.sintTipoControl = 3 Or gstrucSelectedControl.sintTipoControl = 4 Or gstrucSelectedControl.sintTipoControl = 5 Then

                        strwidget = ""

                        ' The device name is this prefix plus the instance number; type 4,
                        ' instance 2 looks for "Gauge_V_2".
                        If gstrucSelectedControl.sintTipoControl = 1 Then
                            strwidget = "Meter_S_"
                            objWidget = CType(objWidget, GraphicsServer.GSNet.Widgets.Meter)
                        ElseIf gstrucSelectedControl.sintTipoControl = 2 Then
                            strwidget = "Meter_I_"
                            objWidget = CType(objWidget, GraphicsServer.GSNet.Widgets.Meter)
                        ElseIf gstrucSelectedControl.sintTipoControl = 3 Then
                            strwidget = "Termo_"
                            objWidget = CType(objWidget, GraphicsServer.GSNet.Widgets.Thermometer)
                        ElseIf gstrucSelectedControl.sintTipoControl = 4 Then
                            strwidget = "Gauge_V_"
                            objWidget = CType(objWidget, GraphicsServer.GSNet.Widgets.Gauge)
                        ElseIf gstrucSelectedControl.sintTipoControl = 5 Then
                            strwidget = "Stop_"
                            objWidget = CType(objWidget, GraphicsServer.GSNet.Widgets.StopLight)
                        End If

                        ' Errors while listing devices are ignored. If no name matches, objWidget
                        ' is not set here, and the late-bound calls below throw into the outer
                        ' Catch.
                        Try
                            For Each elem In objVBWidget.Widget.DeviceList
                                If elem.devicename = strwidget & gstrucSelectedControl.sintInstancia Then
                                    objWidget = elem
                                    Exit For
                                End If
                            Next
                        Catch ex As Exception

                        End Try

                        ' The first border label shows the caption, so it takes the saved NVar
                        ' text.
                        objBorderLabel = CType(objWidget.BorderLabelList.Item(0), GraphicsServer.GSNet.Widgets.WidgetBorderLabel)
                        objBorderLabel.Text = Me.txtTexto.Text

                        ' Both meter types get their first needle reset to 0 before the scale
                        ' changes.
                        If gstrucSelectedControl.sintTipoControl = 1 Or gstrucSelectedControl.sintTipoControl = 2 Then
                            CType(objWidget.NeedleList.Item(0), GraphicsServer.GSNet.Widgets.NeedleBase).Value = 0

                            If gstrucSelectedControl.sintTipoControl = 1 Then
                                ' Zone 0 runs from max down to min and zone 1 from min up to max;
                                ' with limits 0 and 100 these give 100→0 and 0→100.
                                Dim mzHigh As MeterZone = CType(objWidget.MeterZoneList(0), MeterZone)
                                Dim mzLow As MeterZone = CType(objWidget.MeterZoneList(1), MeterZone)

                                mzHigh.ValueEnd = CDbl(txtLimMin.Text)
                                mzHigh.ValueStart = CDbl(txtLimMax.Text)

                                mzLow.ValueEnd = CDbl(txtLimMax.Text)
                                mzLow.ValueStart = CDbl(txtLimMin.Text)
                            End If

                            ' Both texts are numeric by now, because the checks above replaced any
                            ' invalid entry; late binding converts them for the scale.
                            objWidget.ScaleValueMax = txtLimMax.Text
                            objWidget.ScaleValueMin = txtLimMin.Text
                        End If

                        If gstrucSelectedControl.sintTipoControl = 3 Then
                            objWidget.ScaleValueMax = txtLimMax.Text
                            objWidget.ScaleValueMin = txtLimMin.Text
                            ' The thermometer reading is reset to 0 after its scale changes.
                            objWidget.value = 0
                        End If
                        If gstrucSelectedControl.sintTipoControl = 4 Then
                            ' The gauge has two needles, and both are reset to 0.
                            CType(objWidget.NeedleList.Item(0), GraphicsServer.GSNet.Widgets.NeedleBase).Value = 0
                            CType(objWidget.NeedleList.Item(1), GraphicsServer.GSNet.Widgets.NeedleBase).Value = 0
                            objWidget.ScaleValueMax = txtLimMax.Text
                            objWidget.ScaleValueMin = txtLimMin.Text
                        End If
                        If gstrucSelectedControl.sintTipoControl = 5 Then
                            ' The stop light has no scale; only its first bulb is switched off.
                            Dim myBulb As GraphicsServer.GSNet.Widgets.Bulb = objWidget.BulbList(0)
                            myBulb.IsActive = False
                        End If

                    End If

                    ' Redraws the screen so the changed widget is shown at once.
                    frm.Refresh()

                Else
                    ' Unchecking only clears Habilitado. Var1, Min, Max and NVar keep their stored
                    ' values, and the widget is not touched.
                    recResultSet.Fields("Habilitado").Value = False
                    recResultSet.Update()
                    recResultSet.Close()
                End If

            Else
                ' With no matching row, nothing is saved, and the dialog still closes below.
                recResultSet.Close()
            End If


        Catch ex As Exception
            ' Any failure above, including a missing widget or device, is shown here instead of
            ' being raised.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        ' These run even when an error above was caught and shown, so the dialog always closes.
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Uses the same enable rules as Sub_AtualizaControls. Unchecking disables only the group box
    ''' and leaves the limit boxes' own state alone.
    ''' </summary>
    Private Sub chkAnimate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAnimate.CheckedChanged
        If chkAnimate.Checked = True Then
            Me.gbEditar.Enabled = True
            If gstrucSelectedControl.sintTipoControl = 5 Then
                Me.txtLimMax.Enabled = False
                Me.txtLimMin.Enabled = False
            Else
                Me.txtLimMax.Enabled = True
                Me.txtLimMin.Enabled = True
            End If
        Else
            Me.gbEditar.Enabled = False
        End If
    End Sub

End Class
