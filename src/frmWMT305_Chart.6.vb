' Drives the interactive trend chart for the WMT305/WMT306 instrument: axis cursors, a lookup of
' history rows, schema upgrades of the history table, and the time-scale controls. On load,
' Sub_LoadControls fills the combo boxes, creates the two axis cursors and wires their
' ValueChanged events to OnValueChanged. UpdateCursorFromControls then attaches those cursors to
' PrimaryX and to the Y axis of the chosen pen. When the Data Cursor tool is active,
' OnValueChanged turns the cursor position into a timestamp and reads the matching row from the
' DAO history database named in gstructDadosTrend. That query filters on the Ano…Segundo columns,
' which Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg adds and fills from Date_Time.
Imports System.Math
Imports MSWinsockLib
Imports Nevron.Chart
Imports System.Management
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI
Imports Nevron.GraphicsCore
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Data.OleDb
Imports MathNet.Numerics
Imports Nevron.Chart.Windows

Partial Public Class frmWMT305_Chart
    Inherits Form

    'sub fica verificando a step a se mover
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The X cursor value is an OLE Automation date, whose fraction is the time of day (0.5 is
        ' 12:00:00). The Y value is rounded to 3 decimals with the default to-even midpoint rule,
        ' so 12.34567 shows as "12.346".
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
        '------------------------BÚSCA DE DADOS DE ACORDO COM A SETA DO CURSOR----------------------------
        Dim Objdb As DAO.Database = Nothing
        Dim Rsdb As DAO.Recordset = Nothing
        ' Any failure (missing table, missing column, DBNull in a field) is caught below and
        ' leaves the text boxes as they were.
        Try
            Dim intID As Integer
            Dim NomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intID, NomeEqui)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''BUSCA E MOSTRA DADOS'''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If InteractivityToolComboBox.SelectedIndex = 2 Then   'data cursor
                Dim Data As Date = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
                '****************************BUSCAR Sequencia TREND
                Objdb = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
                Dim varData As Double
                Dim varS As Object
                varData = m_HorizontalAxisCursor.Value
                ' The match is to the whole second: the fraction of a second in the cursor value
                ' is dropped by the Date components. If the history has no row at that exact
                ' second, EOF is true and nothing is updated.
                varS = "SELECT * FROM [" & NomeEqui & "_grafico] " &
                       "WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " " &
                       "AND Ano = " & Data.Year & " " &
                       "AND MES = " & Data.Month & " " &
                       "AND DIA = " & Data.Day & " " &
                       "AND HORA = " & Data.Hour & " " &
                       "And Minuto = " & Data.Minute & " " &
                       "And Segundo = " & Data.Second & ";"
                Rsdb = Objdb.OpenRecordset(varS, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' Each channel is filled only when its checkbox is ticked. Unticked channels are
                ' blanked, so a stale value from an earlier cursor position never stays on screen.
                If Rsdb.EOF = False Then
                    '--------------------------------Nome dos campos Amostragem do Historico TREND-----------------------------------
                    If chkCanalDEFA.Checked = True Then txtCanalDEFA.Text = Rsdb.Fields("DEFA").Value Else txtCanalDEFA.Text = String.Empty
                    If chkCanalATEN.Checked = True Then txtCanalATEN.Text = Rsdb.Fields("ATEN").Value Else txtCanalATEN.Text = String.Empty
                    If chkCanalBRIX.Checked = True Then txtBRIX.Text = Rsdb.Fields("BRIX").Value Else txtBRIX.Text = String.Empty
                    If chkTempAmostra.Checked = True Then txtTempAmostra.Text = Rsdb.Fields("TAMO").Value Else txtTempAmostra.Text = String.Empty
                    If chkMTempInterna.Checked = True Then txtTempInterna.Text = Rsdb.Fields("TINT").Value Else txtTempInterna.Text = String.Empty
                    If chkSaidaAnalog.Checked = True Then txtSaidaAnalog.Text = Rsdb.Fields("VOUT").Value Else txtSaidaAnalog.Text = String.Empty
                    txtAxisX.Text = Data.ToString
                End If
                ' The recordset is closed before its database. The same order is kept in CloseDao.
                Rsdb.Close()
                Objdb.Close()
            End If
        Catch ex As Exception
            Dim lngErrorNumber As String
            lngErrorNumber = Err.Description
            ' The error text is taken but not shown. CloseDao releases whichever DAO objects were
            ' opened before the failure.
            CloseDao(Rsdb, Objdb)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Each Close sits in its own Try, so a failure closing the recordset does not stop the
    ''' database from being closed. A Nothing argument is skipped, and an error from closing an
    ''' already-closed object is swallowed.
    ''' </summary>
    Private Sub CloseDao(ByVal rs As DAO.Recordset, ByVal db As DAO.Database)
        Try
            If rs IsNot Nothing Then rs.Close()
        Catch
        End Try
        Try
            If db IsNot Nothing Then db.Close()
        Catch
        End Try
    End Sub

    'find the nearest value to that data axis cursor
    Private Function SnapToValue(ByVal series As NDataSeries, ByVal value As Double) As Double
        ' An empty series returns the requested value unchanged.
        If series.Count = 0 Then Return value
        Dim val As Double = CDbl(series(0))
        Dim dif As Double = Abs(val - value)
        ' Linear scan that keeps the closest value so far. Because the test is strict (<), a tie
        ' keeps the earlier point. Example: series {1, 4, 6} and value 5 gives a difference of 4
        ' at index 0, 1 at index 1, then 1 again at index 2, which is not smaller, so 4 is
        ' returned.
        For i As Integer = 1 To series.Count - 1
            Dim newVal As Double = CDbl(series(i))
            Dim newDif As Double = Abs(newVal - value)
            If newDif < dif Then
                val = newVal
                dif = newDif
            End If
        Next i
        Return val
    End Function
    'Para a thread de leitura do Instrumento, com o ?timo valor!!
    Private Sub frmWMT305_Chart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clears only the bit with value 4 and keeps the others. For example, a status of 7
        ' becomes 3.
        gintOnLineStatus = gintOnLineStatus And Not 4
        fblnIsFinishingTrendWMT305 = True
        Dim blUpdateChart_with_Criticas_WMT As Boolean
        blUpdateChart_with_Criticas_WMT = FunblnUpdateChartWMT305(True)
        fblnIsFinishingTrendWMT305 = True
        blUpdateChart_with_Criticas_WMT = FunblnUpdateChartWMT305(True)
        fblnIsFinishingTrendWMT305 = True
        blUpdateChart_with_Criticas_WMT = FunblnUpdateChartWMT305(True)
    End Sub

    Private Sub frmWMT305_Chart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' fblnControlChart is True only while the date pickers and controls are being initialized
        ' below.
        fblnControlChart = True
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        ' Caches the picker values, which at this point all hold the current moment.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value
        Sub_LoadControls()
        fblnControlChart = False

        Dim intID As Integer
        Dim NomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intID, NomeEqui)
        ' IDs 36 and 38 title the form WMT305, and IDs 37 and 39 title it WMT306. Any other ID
        ' leaves the designer title.
        If intID = 36 Or intID = 38 Then
            Me.Text = "WMT305 - Trend"
        ElseIf intID = 37 Or intID = 39 Then
            Me.Text = "WMT306 - Trend"
        End If
    End Sub

    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim db As DAO.Database = Nothing
        Dim Rs As DAO.Recordset = Nothing
        Try
            Application.UseWaitCursor = True

            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Dim intID As Integer
            Dim NomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intID, NomeEqui)
            ' Runs its body only when Date_Time_Text is missing, so the backfill happens once per
            ' history database.
            If MOD_FunBool_CampoExistente(db, NomeEqui & "_Grafico", "Date_Time_Text") = False Then
                Call Mod_SubAdicionaCampo(db, NomeEqui & "_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                Dim varS As Object
                varS = "SELECT * FROM [" & NomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
                Rs = db.OpenRecordset(varS, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Rs.EOF = True Then
                Else
                    ' Copies every row's Date_Time into the new text column, walking the rows in
                    ' IndexTotal order.
                    While Rs.EOF = False
                        Rs.Edit()
                        Rs.Fields("Date_Time_Text").Value = Rs.Fields("Date_Time").Value
                        Rs.Update()
                        Rs.MoveNext()
                    End While
                    Rs.MoveLast()
                End If
                Rs.Close()
            End If
            db.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            ' The wait cursor is reset on both paths, so a failure does not leave the application
            ' busy.
            Application.UseWaitCursor = False
            CloseDao(Rs, db)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds any of the six date-part columns that are missing. Each one is checked on its own, so a
    ''' table that was partly upgraded gets only the columns it lacks.
    ''' </summary>
    Private Sub Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()
        Dim db As DAO.Database = Nothing
        Try
            Dim intID As Integer
            Dim NomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intID, NomeEqui)
            Application.UseWaitCursor = True
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''Ajuste GF1642'''''''''''''''''''''''''''''''''''''''''''''''''''
            If MOD_FunBool_CampoExistente(db, NomeEqui & "_Grafico", "Ano") = False Then
                Call Mod_SubAdicionaCampo(db, NomeEqui & "_Grafico", "Ano", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim Rs As DAO.Recordset
                Dim varS As Object
                varS = "SELECT * FROM [" & NomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
                Rs = db.OpenRecordset(varS, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' An empty table just gets the new column, with no rows to fill.
                If Rs.EOF = True Then
                Else
                    Dim varTempData As Date
                    While Rs.EOF = False
                        varTempData = Rs.Fields("Date_Time").Value
                        Rs.Edit()
                        Rs.Fields("Ano").Value = varTempData.Year
                        Rs.Update()
                        Rs.MoveNext()
                    End While
                    Rs.MoveLast()
                End If
                Rs.Close()
            End If

            If MOD_FunBool_CampoExistente(db, NomeEqui & "_Grafico", "Mes") = False Then
                Call Mod_SubAdicionaCampo(db, NomeEqui & "_Grafico", "Mes", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim Rs As DAO.Recordset
                Dim varS As Object
                varS = "SELECT * FROM [" & NomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
                Rs = db.OpenRecordset(varS, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Rs.EOF = True Then
                Else
                    Dim varTempData As Date
                    While Rs.EOF = False
                        varTempData = Rs.Fields("Date_Time").Value
                        Rs.Edit()
                        Rs.Fields("Mes").Value = varTempData.Month
                        Rs.Update()
                        Rs.MoveNext()
                    End While
                    Rs.MoveLast()
                End If
                Rs.Close()
            End If

            If MOD_FunBool_CampoExistente(db, NomeEqui & "_Grafico", "Dia") = False Then
                Call Mod_SubAdicionaCampo(db, NomeEqui & "_Grafico", "Dia", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim Rs As DAO.Recordset
                Dim varS As Object
                varS = "SELECT * FROM [" & NomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
                Rs = db.OpenRecordset(varS, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Rs.EOF = True Then
                Else
                    Dim varTempData As Date
                    While Rs.EOF = False
                        varTempData = Rs.Fields("Date_Time").Value
                        Rs.Edit()
                        Rs.Fields("Dia").Value = varTempData.Day
                        Rs.Update()
                        Rs.MoveNext()
                    End While
                    Rs.MoveLast()
                End If
                Rs.Close()
            End If

            If MOD_FunBool_CampoExistente(db, NomeEqui & "_Grafico", "Hora") = False Then
                Call Mod_SubAdicionaCampo(db, NomeEqui & "_Grafico", "Hora", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim Rs As DAO.Recordset
                Dim varS As Object
                varS = "SELECT * FROM [" & NomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
                Rs = db.OpenRecordset(varS, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Rs.EOF = True Then
                Else
                    Dim varTempData As Date
                    While Rs.EOF = False
                        varTempData = Rs.Fields("Date_Time").Value
                        Rs.Edit()
                        Rs.Fields("Hora").Value = varTempData.Hour
                        Rs.Update()
                        Rs.MoveNext()
                    End While
                    Rs.MoveLast()
                End If
                Rs.Close()
            End If

            If MOD_FunBool_CampoExistente(db, NomeEqui & "_Grafico", "Minuto") = False Then
                Call Mod_SubAdicionaCampo(db, NomeEqui & "_Grafico", "Minuto", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim Rs As DAO.Recordset
                Dim varS As Object
                varS = "SELECT * FROM [" & NomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
                Rs = db.OpenRecordset(varS, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Rs.EOF = True Then
                Else
                    Dim varTempData As Date
                    While Rs.EOF = False
                        varTempData = Rs.Fields("Date_Time").Value
                        Rs.Edit()
                        Rs.Fields("Minuto").Value = varTempData.Minute
                        Rs.Update()
                        Rs.MoveNext()
                    End While
                    Rs.MoveLast()
                End If
                Rs.Close()
            End If

            If MOD_FunBool_CampoExistente(db, NomeEqui & "_Grafico", "Segundo") = False Then
                Call Mod_SubAdicionaCampo(db, NomeEqui & "_Grafico", "Segundo", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim Rs As DAO.Recordset
                Dim varS As Object
                varS = "SELECT * FROM [" & NomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
                Rs = db.OpenRecordset(varS, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Rs.EOF = True Then
                Else
                    Dim varTempData As Date
                    While Rs.EOF = False
                        varTempData = Rs.Fields("Date_Time").Value
                        Rs.Edit()
                        Rs.Fields("Segundo").Value = varTempData.Second
                        Rs.Update()
                        Rs.MoveNext()
                    End While
                    Rs.MoveLast()
                End If
                Rs.Close()
            End If
            db.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            ' Only the database is passed to CloseDao here, because each recordset is local to its
            ' block.
            CloseDao(Nothing, db)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The item order in these combo boxes is significant. CursorPen indexes select the axis in
    ''' UpdateCursorFromControls, InteractivityToolComboBox index 2 is tested in OnValueChanged, and
    ''' both snap-mode combos are cast straight to AxisValueSnapMode, so their order must follow
    ''' that enumeration.
    ''' </summary>
    Private Sub Sub_LoadControls()
        ' Initialize the combo boxes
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
        ' Initialize the chart
        m_Chart = chartControl.Charts(0)
        ' Initialize the cursor
        m_HorizontalAxisCursor = New NAxisCursor
        ' The cursor named horizontal is the one later placed on the PrimaryX axis, so its value
        ' is the timestamp shown in XAxisTextBox. Its begin/end span is bound to PrimaryY.
        m_HorizontalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryY)
        ' Both cursors raise the same handler, so OnValueChanged refreshes the X and Y boxes
        ' together whichever cursor moved.
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged
        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged
        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        ' Defaults: cursors follow mouse movement, the first pen (BRIX) is selected, no
        ' interactivity tool is active, and there is no snapping on either axis.
        MouseMoveCheckBox.Checked = True
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0
        Dim ch As NChart = chartControl.Charts(0)
        ' Makes chart 0 the only object in the controller's selection, so the interactivity tools
        ' act on it.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(ch)
    End Sub

    ''' <summary>
    ''' Rebuilds the cursor and range-selection setup from the current combo and checkbox states. It
    ''' can therefore be called again after any of them changes.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try


            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' Detaches the vertical cursor from the Y axis it was on before, since a new pen may
            ' put it on a different axis.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' Maps pen index to axis: 0 BRIX → red, 1 DEFASAGEM → orange, 2 ATENUAÇÃO → green, 3
            ' Temp Amostra → blue, 4 Temp Interna → violet, 5 S Analogica → turquoise. Every case
            ' puts the horizontal cursor on PrimaryX. An index outside 0–5 attaches nothing.
            Select Case CursorPen.SelectedIndex
                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    ' This value is replaced on the next line by the red axis, so pen 0 ends up on
                    ' m_RedAxis, not PrimaryY.
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    primaryYAxis = m_Chart.Axis(m_RedAxis.AxisId)
                    ' Clearing before adding keeps each axis at a single cursor of each kind, even
                    ' when this method runs repeatedly.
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
            ' Resets the flags, then ORs in one MouseAction per ticked box. With Down and Move
            ' ticked, the result is Down Or Move.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0
            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
            End If
            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
            End If
            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
            End If
            'Update the range selection
            Dim cartesianChart As NCartesianChart = chartControl.Charts(0)
            ' The range selection is rebuilt on each call. It stays on PrimaryX/PrimaryY whatever
            ' pen is chosen, and it reuses the snap modes given to the cursors.
            cartesianChart.RangeSelections.Clear()
            Dim selection As New NRangeSelection()
            selection.HorizontalAxisId = Fix(StandardAxis.PrimaryX)
            selection.VerticalAxisId = Fix(StandardAxis.PrimaryY)
            selection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            selection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            cartesianChart.RangeSelections.Add(selection)
        Catch ex As Exception
            ' Any failure (for example, a pen axis field not yet created) is reported with a
            ' generic message, and the cursor setup stays as far as it got.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Enables only the numeric box that matches the selected unit. When neither minutes nor hours
    ''' is selected, days is assumed. SubUpdateScalaTempoX then recomputes the X time scale.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(sender As Object, e As EventArgs) Handles optMinutos.CheckedChanged
        If optMinutos.Checked Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        Else
            If optHoras.Checked Then
                nUDMinutos.Enabled = False
                nUDHoras.Enabled = True
                nUDDias.Enabled = False
            Else
                nUDMinutos.Enabled = False
                nUDHoras.Enabled = False
                nUDDias.Enabled = True
            End If
        End If
        SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Same enabling logic as optMinutos_CheckedChanged, so the boxes stay consistent whichever
    ''' control triggers the refresh.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(sender As Object, e As EventArgs) Handles nUDMinutos.ValueChanged
        If optMinutos.Checked Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        Else
            If optHoras.Checked Then
                nUDMinutos.Enabled = False
                nUDHoras.Enabled = True
                nUDDias.Enabled = False
            Else
                nUDMinutos.Enabled = False
                nUDHoras.Enabled = False
                nUDDias.Enabled = True
            End If
        End If
        SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Same enabling logic again, followed by a rescale of the time axis.
    ''' </summary>
    Private Sub nUDHoras_ValueChanged(sender As Object, e As EventArgs) Handles nUDHoras.ValueChanged
        If optMinutos.Checked Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        Else
            If optHoras.Checked Then
                nUDMinutos.Enabled = False
                nUDHoras.Enabled = True
                nUDDias.Enabled = False
            Else
                nUDMinutos.Enabled = False
                nUDHoras.Enabled = False
                nUDDias.Enabled = True
            End If
        End If
        SubUpdateScalaTempoX()
    End Sub

    Private Sub chkShowScale_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowScale.CheckedChanged
        ' The scale is toggled only while cmdIniciar is enabled. Otherwise the checkbox change has
        ' no effect on the chart.
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Enables the paging view on both primary axes without reading the checkbox state, and only
    ''' while cmdIniciar is enabled.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(sender As Object, e As EventArgs)
        If cmdIniciar.Enabled = True Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If
    End Sub

End Class
