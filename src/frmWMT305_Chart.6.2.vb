' Drives a trend chart window for WMT305/WMT306 equipment that reads logged values from a DAO
' history database. Sub_LoadControls fills the option lists and creates two axis cursors, and both
' cursors report to OnValueChanged. When "Data Cursor" is selected, OnValueChanged finds the
' logged row whose split date columns match the cursor time and shows each ticked channel's value.
' The two Sub_CheckField routines add any missing Date_Time_Text and Ano…Segundo columns to the
' equipment's _Grafico table and backfill them from Date_Time, so that per-second lookup has
' columns to match. UpdateCursorFromControls re-attaches the cursors and a range selection after
' pen, snap or mouse options change.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports Nevron.Chart
Imports Nevron.Common
Imports Nevron.GraphicsCore
Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' The horizontal cursor value is read as an OLE Automation date, so its fractional part is
        ' the time of day; a fraction of .5 shows as 12:00:00.
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        ' Rounded to three decimals for display, so 12.34567 shows as 12.346.
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

        Try

            Dim strNomeEquip As String
            Dim sintIDEquip As Integer
            Dim rst As DAO.Recordset
            Dim db As DAO.Database
            Dim str_SQL As Object
            Dim vlongAux As Long

            sintIDEquip = 0
            strNomeEquip = ""
            ' The equipment name picks the history table (name & "_grafico") and must be filled
            ' before the query is built.
            Call Sub_GetIDandNomeEqui(sintIDEquip, strNomeEquip)

            ' Index 2 is "Data Cursor" in the order Sub_LoadControls adds the items; with any
            ' other tool the channel boxes are left unchanged.
            If InteractivityToolComboBox.SelectedIndex = 2 Then

                With DateTime.FromOADate(m_HorizontalAxisCursor.Value)

                    ' The database is opened before the inner Try, so the inner Finally always has
                    ' an open db to close; if opening fails, control goes straight to the outer
                    ' Catch.
                    db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

                    Try

                    vlongAux = m_HorizontalAxisCursor.Value


                    ' The query matches the current history sequence and the cursor time to the
                    ' whole second through the Ano, MES, DIA, HORA, Minuto and Segundo columns
                    ' that Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg adds; the fraction of a second
                    ' is not used. The table name comes from the equipment name inside brackets,
                    ' so names with spaces still resolve.
                    str_SQL = "SELECT * FROM [" & strNomeEquip & "_grafico]" & " " & _
                              "WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND " & _
                                    "Ano = " & .Year & " AND " & _
                                    "MES = " & .Month & " AND " & _
                                    "DIA = " & .Day & " AND " & _
                                    "HORA = " & .Hour & " And " & _
                                    "Minuto = " & .Minute & " And " & _
                                    "Segundo = " & .Second & ";"


                    rst = db.OpenRecordset(str_SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' Only the first matching row is read. When no row matches, every text box
                    ' keeps its previous value, txtAxisX included.
                    If Not rst.EOF = True Then
                        ' Each channel box shows its field only while its checkbox is ticked, and
                        ' is cleared otherwise, so unticked channels never show stale readings.
                        If chkCanalDEFA.Checked = True Then
                            Me.txtCanalDEFA.Text = rst.Fields("DEFA").Value
                        Else
                            Me.txtCanalDEFA.Text = String.Empty
                        End If

                        If chkCanalATEN.Checked = True Then
                            Me.txtCanalATEN.Text = rst.Fields("ATEN").Value
                        Else
                            Me.txtCanalATEN.Text = String.Empty
                        End If

                        If chkCanalBRIX.Checked = True Then
                            Me.txtBRIX.Text = rst.Fields("BRIX").Value
                        Else
                            Me.txtBRIX.Text = String.Empty
                        End If

                        If chkTempAmostra.Checked = True Then
                            Me.txtTempAmostra.Text = rst.Fields("TAMO").Value
                        Else
                            Me.txtTempAmostra.Text = String.Empty
                        End If

                        If chkMTempInterna.Checked = True Then
                            Me.txtTempInterna.Text = rst.Fields("TINT").Value
                        Else
                            Me.txtTempInterna.Text = String.Empty
                        End If

                        If chkSaidaAnalog.Checked = True Then
                            Me.txtSaidaAnalog.Text = rst.Fields("VOUT").Value
                        Else
                            Me.txtSaidaAnalog.Text = String.Empty
                        End If

                        ' Shows the matched time in the current culture's date/time format.
                        Me.txtAxisX.Text = .ToString()

                    End If

                    Finally
                        ' The recordset is closed only if OpenRecordset succeeded; the database is
                        ' closed in every case once it was opened.
                        If rst IsNot Nothing Then rst.Close()
                        db.Close()
                    End Try

                End With

            End If

        Catch ex As Exception
            ' Any failure while reading is caught here, and the handler returns without further
            ' changes to the form.
            Dim vstrMsg As String
            vstrMsg = Err.Description

        End Try

    End Sub

    ''' <summary>
    ''' Returns the element of the series nearest to value by a linear scan. An empty series returns
    ''' value unchanged. Ties keep the earlier point because the test is strict: for {1, 4, 6} and
    ''' value 5 the distances are 4, 1, 1, so 4 is returned.
    ''' </summary>
    Private Function SnapToValue(ByVal series As NDataSeries, ByVal value As Double) As Double


        If series.Count = 0 Then

            Return value

        End If

        ' snap to the value that is the closest to 'value' parameter 
        Dim snapValue As Double = CDbl(series(0))
        Dim minDist As Double = Abs(snapValue - value)

        For i As Integer = 1 To series.Count - 1

            Dim v As Double = CDbl(series(i))
            Dim dist As Double = Math.Abs(v - value)

            If dist < minDist Then

                snapValue = v
                minDist = dist

            End If

        Next i

        Return snapValue


    End Function

    Private Sub frmWMT305_Chart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        ' Clears only the bit of value 4 in the shared status mask and leaves the others set, so a
        ' status of 7 becomes 3.
        gintOnLineStatus = gintOnLineStatus And Not 4

        ' The finishing flag is set again before each of the three update calls, so every call
        ' sees it True even if the call resets it.
        fblnIsFinishingTrendWMT305 = True
        Call FunblnUpdateChartWMT305(True)
        fblnIsFinishingTrendWMT305 = True
        Call FunblnUpdateChartWMT305(True)
        fblnIsFinishingTrendWMT305 = True
        Call FunblnUpdateChartWMT305(True)

    End Sub

    Private Sub frmWMT305_Chart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' fblnControlChart is True only while the date fields and controls below are being set up.
        fblnControlChart = True

        ' All four pickers start at the current moment, so the start and end of the range begin
        ' equal; the values are then copied into the form's date/time fields.
        dtpDataInicial.Value = Now()
        dtpTimeFinal.Value = Now()
        dtpDataFinal.Value = Now()
        dtpTimeInicial.Value = Now()

        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value

        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value


        Call Sub_LoadControls()

        fblnControlChart = False

        Dim IdEquip = 0
        Dim strNomeEquip = ""

        Call Sub_GetIDandNomeEqui(IdEquip, strNomeEquip)

        ' Ids 36 and 38 title the window WMT305, ids 37 and 39 title it WMT306, and any other id
        ' keeps the title from the designer.
        If IdEquip = 36 Or IdEquip = 38 Then
            Me.Text = "WMT305 - Trend"
        ElseIf IdEquip = 37 Or IdEquip = 39 Then
            Me.Text = "WMT306 - Trend"
        End If


    End Sub

    ''' <summary>
    ''' Adds a 255-character text column Date_Time_Text to the equipment's _Grafico table when it is
    ''' missing, then copies Date_Time into it for every row. Once the column exists, later calls
    ''' skip the whole block, so the backfill runs only once per database.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        ' Declared outside the Try with Nothing so the Finally block can test what was actually
        ' opened.
        Dim db As DAO.Database = Nothing
        Dim rstGrafTemp As DAO.Recordset = Nothing

        Try

            Dim strSQL As Object
            Dim strNomeEquip As String
            Dim sintIDEquip As Integer


            ' The wait cursor is turned off on both the success and the error paths below.
            Application.UseWaitCursor = True

            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            sintIDEquip = 0
            strNomeEquip = ""
            Call Sub_GetIDandNomeEqui(sintIDEquip, strNomeEquip)

            If MOD_FunBool_CampoExistente(db, strNomeEquip & "_Grafico", "Date_Time_Text") = False Then
                Call Mod_SubAdicionaCampo(db, strNomeEquip & "_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                ' Rows are visited in IndexTotal order; each row is edited and saved on its own
                ' before the move to the next.
                strSQL = "SELECT * FROM [" & strNomeEquip & "_grafico] ORDER BY IndexTotal ASC;"
                rstGrafTemp = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rstGrafTemp.EOF = True Then

                    Do While rstGrafTemp.EOF = False

                        rstGrafTemp.Edit()

                        ' The Date_Time value is converted to text by the assignment, so the
                        ' stored text follows the format of that conversion.
                        rstGrafTemp.Fields("Date_Time_Text").Value = rstGrafTemp.Fields("Date_Time").Value

                        rstGrafTemp.Update()


                        rstGrafTemp.MoveNext()


                    Loop

                    rstGrafTemp.MoveLast()

                End If

            End If

            Application.UseWaitCursor = False

        Catch ex As Exception

            Application.UseWaitCursor = False
            ' Errors are shown to the user instead of being raised, so the caller goes on as if
            ' the check had finished.
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            If rstGrafTemp IsNot Nothing Then rstGrafTemp.Close()
            If db IsNot Nothing Then db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Adds each missing column among Ano, Mes, Dia, Hora, Minuto and Segundo as an integer field
    ''' and fills it from that row's Date_Time. Each column is checked alone, so a table missing
    ''' only some of them has only those added and filled. A Date_Time of 14:05:09 stores Hora 14,
    ''' Minuto 5 and Segundo 9.
    ''' </summary>
    Private Sub Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

        Dim db As DAO.Database = Nothing

        Try

            '@ Variaveis que Serão Utilizadas

            Dim strSQL As Object
            Dim rstGrafTemp As DAO.Recordset
            Dim strNomeEquip As String
            Dim sintIDEquip As Integer

            sintIDEquip = 0
            strNomeEquip = ""
            Call Sub_GetIDandNomeEqui(sintIDEquip, strNomeEquip)

            Application.UseWaitCursor = True
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)


            If MOD_FunBool_CampoExistente(db, strNomeEquip & "_Grafico", "Ano") = False Then
                '########## Adiciona Campo ##########
                Call Mod_SubAdicionaCampo(db, strNomeEquip & "_Grafico", "Ano", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                strSQL = "SELECT * FROM [" & strNomeEquip & "_grafico] ORDER BY IndexTotal ASC;"
                ' A new recordset is opened for each column and closed before the next block
                ' reuses the variable.
                rstGrafTemp = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rstGrafTemp.EOF = True Then

                    Do While rstGrafTemp.EOF = False

                        ' CDate raises an error on a null or non-date Date_Time; the Catch then
                        ' stops all remaining columns, and rows already updated stay saved.
                        With CDate(rstGrafTemp.Fields("Date_Time").Value)

                            rstGrafTemp.Edit()

                            rstGrafTemp.Fields("Ano").Value = .Year

                            rstGrafTemp.Update()

                        End With

                        rstGrafTemp.MoveNext()

                    Loop

                    rstGrafTemp.MoveLast()

                End If

                ' Closed here because the next column's block assigns a new recordset to the same
                ' variable.
                rstGrafTemp.Close()

            End If


            If MOD_FunBool_CampoExistente(db, strNomeEquip & "_Grafico", "Mes") = False Then
                '########## Adiciona Campo ##########
                Call Mod_SubAdicionaCampo(db, strNomeEquip & "_Grafico", "Mes", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                strSQL = "SELECT * FROM [" & strNomeEquip & "_grafico] ORDER BY IndexTotal ASC;"
                rstGrafTemp = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rstGrafTemp.EOF = True Then

                    Do While rstGrafTemp.EOF = False

                        With CDate(rstGrafTemp.Fields("Date_Time").Value)

                            rstGrafTemp.Edit()

                            rstGrafTemp.Fields("Mes").Value = .Month

                            rstGrafTemp.Update()

                        End With

                        rstGrafTemp.MoveNext()

                    Loop

                    rstGrafTemp.MoveLast()

                End If

                rstGrafTemp.Close()

            End If

            If MOD_FunBool_CampoExistente(db, strNomeEquip & "_Grafico", "Dia") = False Then

                '########## Adiciona Campo ##########
                Call Mod_SubAdicionaCampo(db, strNomeEquip & "_Grafico", "Dia", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                strSQL = "SELECT * FROM [" & strNomeEquip & "_grafico] ORDER BY IndexTotal ASC;"
                rstGrafTemp = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rstGrafTemp.EOF = True Then

                    Do While rstGrafTemp.EOF = False

                        With CDate(rstGrafTemp.Fields("Date_Time").Value)

                            rstGrafTemp.Edit()

                            rstGrafTemp.Fields("Dia").Value = .Day

                            rstGrafTemp.Update()

                        End With

                        rstGrafTemp.MoveNext()

                    Loop

                    rstGrafTemp.MoveLast()

                End If

                rstGrafTemp.Close()


            End If


            If MOD_FunBool_CampoExistente(db, strNomeEquip & "_Grafico", "Hora") = False Then

                '########## Adiciona Campo ##########
                Call Mod_SubAdicionaCampo(db, strNomeEquip & "_Grafico", "Hora", DAO.DataTypeEnum.dbInteger, 255, False, False, False)


                strSQL = "SELECT * FROM [" & strNomeEquip & "_grafico] ORDER BY IndexTotal ASC;"
                rstGrafTemp = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rstGrafTemp.EOF = True Then

                    Do While rstGrafTemp.EOF = False

                        With CDate(rstGrafTemp.Fields("Date_Time").Value)

                            rstGrafTemp.Edit()

                            rstGrafTemp.Fields("Hora").Value = .Hour

                            rstGrafTemp.Update()

                        End With

                        rstGrafTemp.MoveNext()

                    Loop

                    rstGrafTemp.MoveLast()

                End If

                rstGrafTemp.Close()

            End If


            If MOD_FunBool_CampoExistente(db, strNomeEquip & "_Grafico", "Minuto") = False Then

                '########## Adiciona Campo ##########
                Call Mod_SubAdicionaCampo(db, strNomeEquip & "_Grafico", "Minuto", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                strSQL = "SELECT * FROM [" & strNomeEquip & "_grafico] ORDER BY IndexTotal ASC;"
                rstGrafTemp = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rstGrafTemp.EOF = True Then

                    Do While rstGrafTemp.EOF = False

                        With CDate(rstGrafTemp.Fields("Date_Time").Value)

                            rstGrafTemp.Edit()

                            rstGrafTemp.Fields("Minuto").Value = .Minute

                            rstGrafTemp.Update()

                        End With

                        rstGrafTemp.MoveNext()

                    Loop

                    rstGrafTemp.MoveLast()

                End If

                rstGrafTemp.Close()

            End If

            If MOD_FunBool_CampoExistente(db, strNomeEquip & "_Grafico", "Segundo") = False Then

                '########## Adiciona Campo ##########
                Call Mod_SubAdicionaCampo(db, strNomeEquip & "_Grafico", "Segundo", DAO.DataTypeEnum.dbInteger, 255, False, False, False)


                strSQL = "SELECT * FROM [" & strNomeEquip & "_grafico] ORDER BY IndexTotal ASC;"
                rstGrafTemp = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rstGrafTemp.EOF = True Then

                    Do While rstGrafTemp.EOF = False

                        With CDate(rstGrafTemp.Fields("Date_Time").Value)

                            rstGrafTemp.Edit()

                            rstGrafTemp.Fields("Segundo").Value = .Second

                            rstGrafTemp.Update()

                        End With

                        rstGrafTemp.MoveNext()

                    Loop

                    rstGrafTemp.MoveLast()

                End If

                rstGrafTemp.Close()

            End If



            ' Closed on the success path; the Catch closes it on the error path.
            db.Close()

            Application.UseWaitCursor = False
    
        Catch ex As Exception

            ' Closing the database also closes any recordset still open on it.
            If db IsNot Nothing Then db.Close()
            Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' The order of the items added here fixes what each SelectedIndex means elsewhere: pen index 0
    ''' to 5 selects the axis in UpdateCursorFromControls, and index 2 of the tool list enables the
    ''' lookup in OnValueChanged.
    ''' </summary>
    Private Sub Sub_LoadControls()

        CursorPen.Items.Add("BRIX")
        CursorPen.Items.Add("DEFASAGEM")
        CursorPen.Items.Add("ATENUAÇÃO")
        CursorPen.Items.Add("Temp Amostra")
        CursorPen.Items.Add("Temp Interna")
        CursorPen.Items.Add("S Analogica")

        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' The snap-mode index is cast straight to AxisValueSnapMode, so these labels match the
        ' modes only while their order matches the enum's values.
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' The chart used by the cursor code is always the control's first chart.
        m_Chart = Me.chartControl.Charts(0)

        m_HorizontalAxisCursor = New NAxisCursor
        ' The cursor attached to the X axis spans the Y axis, and the one attached to a Y axis
        ' spans the X axis; Fix turns the enum into the integer axis id.
        m_HorizontalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryY)

        ' Both cursors share one handler, so moving either one refreshes both text boxes and runs
        ' the data lookup.
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)

        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)

        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        ' Default options: cursors follow mouse move, first pen, no tool, no snapping.
        Me.MouseMoveCheckBox.Checked = True
        Me.CursorPen.SelectedIndex = 0

        Me.InteractivityToolComboBox.SelectedIndex = 0

        Me.HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        Me.VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim chrTreeView As NChart = Me.chartControl.Charts(0)

        ' The chart is made the only selected object, so the controller's tools act on it.
        Me.chartControl.Controller.Selection.Clear()
        Me.chartControl.Controller.Selection.Add(chrTreeView)


    End Sub

    ''' <summary>
    ''' Re-applies the snap modes, the pen's axes, the mouse sync flags and the range selection from
    ''' the current option controls, and can be called again each time one of them changes.
    ''' </summary>
    Private Sub UpdateCursorFromControls()

        Try

            m_HorizontalAxisCursor.AxisValueSnapMode = CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            m_VerticalAxisCursor.AxisValueSnapMode = CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Cursors are first removed from the Y axis used last, so switching pens does not
            ' leave a cursor on the old pen's axis.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' In each case the horizontal cursor goes on PrimaryX and the vertical cursor on the
            ' axis of the chosen pen, after both axes lose any cursors they held. An index outside
            ' 0 to 5 attaches nothing.
            Select Case CursorPen.SelectedIndex
                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    ' This second assignment is the one that takes effect, so pen 0 puts the
                    ' vertical cursor on the red axis.
                    primaryYAxis = m_Chart.Axis(m_RedAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_OrangeAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 2
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_GreenAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_VioletAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 5
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_TurquoiseAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' The flags are reset first and then built up with Or, so unticking a box removes its
            ' action; with Mouse down and Mouse move ticked the value is MouseDown Or MouseMove.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0


            If Me.MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
            End If

            If Me.MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
            End If

            If Me.MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
            End If


            ' create a range selection
            Dim chart As NCartesianChart = DirectCast(Me.chartControl.Charts(0), NCartesianChart)
            ' Cleared before adding, so the chart always holds exactly one range selection.
            chart.RangeSelections.Clear()

            Dim selection As New NRangeSelection()
            selection.HorizontalAxisId = Fix(StandardAxis.PrimaryX)
            selection.VerticalAxisId = Fix(StandardAxis.PrimaryY)
            ' The range selection uses the same snap modes as the cursors, so both snap to the
            ' same values.
            selection.HorizontalAxisValueSnapMode = CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            selection.VerticalAxisValueSnapMode = CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            chart.RangeSelections.Add(selection)


        Catch ex As Exception
            ' Any error here, such as a pen axis that is not yet created, shows only a generic
            ' message and leaves the cursors as far as they were set.
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Exactly one of the three numeric boxes is enabled, matching the chosen unit: minutes, hours,
    ''' or days when neither of the first two is checked. The time scale is then rebuilt.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

        If optMinutos.Checked = True Then

            Me.nUDMinutos.Enabled = True
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = False

        ElseIf Me.optHoras.Checked = True Then

            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = True
            Me.nUDDias.Enabled = False

        Else
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = True

        End If

        Call SubUpdateScalaTempoX()


    End Sub

    ''' <summary>
    ''' Same enable rule as the option handler, applied again before the time scale is rebuilt for
    ''' the new value.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged

        If optMinutos.Checked = True Then

            Me.nUDMinutos.Enabled = True
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = False

        ElseIf Me.optHoras.Checked = True Then

            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = True
            Me.nUDDias.Enabled = False

        Else
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = True

        End If

        Call SubUpdateScalaTempoX()

    End Sub

    ''' <summary>
    ''' Same enable rule for an hours change, followed by a rebuild of the time scale.
    ''' </summary>
    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged

        If optMinutos.Checked = True Then

            Me.nUDMinutos.Enabled = True
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = False

        ElseIf Me.optHoras.Checked = True Then

            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = True
            Me.nUDDias.Enabled = False

        Else
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = True

        End If

        Call SubUpdateScalaTempoX()

    End Sub

    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged

        ' The scale is shown or hidden only while cmdIniciar is enabled; otherwise the checkbox
        ' changes without touching the chart.
        If Me.cmdIniciar.Enabled = True Then

            ShowScale(Me.chkShowScale.Checked)
            ' Redraws at once so the scale change is visible.
            Me.chartControl.Refresh()

        End If


    End Sub


End Class
