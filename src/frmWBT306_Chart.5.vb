' Runs a trend chart form for one piece of equipment and reads back its stored history. Iniciar
' and Parar set or clear bit 4 of the shared gintOnLineStatus and raise a start or finish flag
' before calling FunblnUpdateChartWBT306, which does the chart work. Closing the form does the
' same finish sequence. Load fills the pickers and combo boxes and creates the axis cursors, whose
' ValueChanged events run OnValueChanged; in Data Cursor mode that handler looks up the history
' row whose time matches the cursor to the second. Two helpers add missing columns to the
' equipment's _Grafico table and backfill them from Date_Time, including the Ano to Segundo
' columns the cursor query filters on.
#Region " Imports "

Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports System.Math


#End Region

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

#Region "Fields and properties"

#End Region

#Region "Methods"

    '**************************************************************************
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        ' Bit 1 of the shared status must be set before a trend can start; otherwise only a
        ' localized message is shown and no button or flag changes.
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), vbInformation)
        Else
            ' A start needs a history file path; Nothing is tested first because reading Length on
            ' a Nothing string would throw, and an empty path is refused the same way.
            If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) = True Then
                MsgBox(GetStrings(602 + gintLanguage) & Chr(10) & Chr(13) & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                MsgBox(GetStrings(602 + gintLanguage) & Chr(10) & Chr(13) & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If


            ' Only Parar stays usable while a trend runs; cmdParar_Click treats a disabled Iniciar
            ' as the sign that a trend is running.
            cmdIniciar.Enabled = False
            cmdHistorico.Enabled = False
            cmdParar.Enabled = True

            ' Or sets bit 4 and leaves the others alone, e.g. status 1 becomes 5, so bit 1 tested
            ' above stays set.
            gintOnLineStatus = gintOnLineStatus Or 4

            ' The start flag is raised before the update call so that the call sees a start
            ' request.
            fblnIsStartingTrendWBT306 = True

            ' The Boolean returned by the update is kept in a local but not tested, so a failed
            ' update leaves the buttons in their running state.
            Dim Blank = FunblnUpdateChartWBT306(True)

        End If

    End Sub

    '**************************************************************************
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click

        ' An enabled Iniciar means no trend is running, so a click here changes nothing.
        If cmdIniciar.Enabled = True Then Exit Sub

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        ' And Not 4 clears only bit 4, e.g. status 5 becomes 1, so bit 1 stays set and a later
        ' Iniciar still passes its check.
        gintOnLineStatus = gintOnLineStatus And Not (4)

        ' The finish flag is raised again before each of the three update calls, so each call sees
        ' it set even if the call before it reset it.
        fblnIsFinishingTrendWBT306 = True

        Dim Blank = FunblnUpdateChartWBT306(True)
        fblnIsFinishingTrendWBT306 = True
        Blank = FunblnUpdateChartWBT306(True)
        fblnIsFinishingTrendWBT306 = True
        Blank = FunblnUpdateChartWBT306(True)

        ' Pause state is reset on stop so the next run starts unpaused with the button reading
        ' Pausar.
        cmdPausarTrend.Tag = "Pausar"
        cmdPausarTrend.Text = "Pausar"
        fblnIsPauseTrendWBT306 = False

    End Sub
    '**************************************************************************
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        ' The equipment ID and name are fetched through Sub_GetIDandNomeEqui before the history
        ' form opens.
        Dim sintIDEqui As Integer
        Dim strNomeEqui As String = ""
        Sub_GetIDandNomeEqui(sintIDEqui, strNomeEqui)


        ' Show opens the history form modelessly, so this chart form stays usable beside it.
        frmHistorico.Show()


    End Sub
    '**************************************************************************

    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged

    End Sub
 
    '**************************************************************************
    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub
    '**************************************************************************
    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub
    '**************************************************************************
    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub
    '**************************************************************************
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged

    End Sub

    '**************************************************************************
    '**************************************************************************

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub
    '**************************************************************************
    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged

    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged

    End Sub
    '**************************************************************************

    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The horizontal cursor holds a date as an OLE Automation number, so FromOADate turns it
        ' back into a DateTime; a value whose fraction is .5 is noon of its day.
        XAxisTextBox.Text = CStr(DateTime.FromOADate(m_HorizontalAxisCursor.Value))
        ' The vertical value is rounded to three decimals for display, e.g. 12.34567 shows as
        ' 12.346.
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()

        Try

            Dim IDEqui As Integer
            Dim NomeEqui As String = ""
            ' NomeEqui is the prefix of the table queried below, as in NomeEqui_grafico.
            Sub_GetIDandNomeEqui(IDEqui, NomeEqui)

            Dim dtDate As Date
            Dim Valordefault As Double
            Dim varSeq As Object

            ' Index 2 is Data Cursor in the list built by Sub_LoadControls; only in that mode is
            ' the database read, so the item order there must stay in step with this test.
            If InteractivityToolComboBox.SelectedIndex = 2 Then
                dtDate = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
                Dim dbDatabase As DAO.Database
                ' The history database is opened on each cursor move in this mode and closed again
                ' in the Finally below.
                dbDatabase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
                Dim rstDados As DAO.Recordset = Nothing
                Try
                Valordefault = m_HorizontalAxisCursor.Value

                'N Seq Ano  Mes  MES Hora Minuto Segundo 

                varSeq = "SELECT * FROM " & NomeEqui & "_grafico WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND Ano = " & dtDate.Year & " AND MES = " & dtDate.Month & " AND DIA = " & dtDate.Day & " AND HORA = " & dtDate.Hour & " And Minuto = " & dtDate.Minute & " And Segundo = " & dtDate.Second & ";"
                ' The query matches the current history sequence and the cursor time field by
                ' field; fractions of a second are dropped by DateTime.Second, so 10:15:30.6
                ' matches Segundo = 30, and a cursor between stored samples matches no row.
                rstDados = dbDatabase.OpenRecordset(varSeq, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' With no matching row the channel boxes keep their previous text; if several rows
                ' match, only the first one is read.
                If rstDados.EOF = False Then
                    ' Each channel box is filled from its own field only when its checkbox is
                    ' ticked and is cleared otherwise, so unticked channels never show stale
                    ' values.
                    If chkCanalXS.Checked = True Then
                        txtCanalXS.Text = rstDados.Fields("CXSV").Value
                    Else
                        txtCanalXS.Text = String.Empty
                    End If
                    If chkCanalRS.Checked = True Then
                        txtCanalRS.Text = rstDados.Fields("CRSV").Value
                    Else
                        txtCanalRS.Text = String.Empty
                    End If
                    If chkCanalXSLin.Checked = True Then
                        txtXSLin.Text = rstDados.Fields("CXSL").Value
                    Else
                        txtXSLin.Text = String.Empty
                    End If
                    If chkRSLin.Checked = True Then
                        txtRSLin.Text = rstDados.Fields("CRSL").Value
                    Else
                        txtRSLin.Text = String.Empty
                    End If
                    If chkMeta.Checked = True Then
                        txtMeta.Text = rstDados.Fields("CM").Value
                    Else
                        txtMeta.Text = String.Empty
                    End If
                    If chkCanalCorrente.Checked = True Then
                        txtCanalCorrente.Text = rstDados.Fields("CCOR").Value
                    Else
                        txtCanalCorrente.Text = String.Empty
                    End If
                    If chkTAMB.Checked = True Then
                        txtTAMB.Text = rstDados.Fields("TEMPI").Value
                    Else
                        txtTAMB.Text = String.Empty
                    End If

                    ' txtAxisX is set only when a row was found, unlike XAxisTextBox, which is set
                    ' on every cursor move.
                    txtAxisX.Text = dtDate.ToString

                End If
                Finally
                    ' The recordset is closed only if the query opened it; the database is closed
                    ' whether or not the query succeeded.
                    If rstDados IsNot Nothing Then rstDados.Close()
                    dbDatabase.Close()
                End Try

            End If

        Catch ex As Exception
            ' Any failure, such as a missing table or file, ends the lookup without a message; the
            ' two axis text boxes set above keep their new values.
            Dim star As String = Err.Description
        End Try

    End Sub

    '**************************************************************************

    Private Function SnapToValue(ByVal series As NDataSeries, ByVal value As Double) As Double
        ' An empty series gives nothing to snap to, so the input value comes back unchanged.
        If series.Count = 0 Then
            Return value
        End If

        ' Get the nearest value to the specified point
        Dim nearestValue As Double = CDbl(series(0))
        ' A linear scan keeps the closest value so far; the strict less-than means a tie keeps the
        ' earlier point, e.g. series 1, 3 and value 2 give 1.
        Dim minDiff As Double = Abs(nearestValue - value)
        For i As Integer = 1 To series.Count - 1
            Dim seriesValue As Double = CDbl(series(i))
            Dim diff As Double = Abs(seriesValue - value)
            If diff < minDiff Then
                nearestValue = seriesValue
                minDiff = diff
            End If
        Next
        Return nearestValue
    End Function

    ''' <summary>
    ''' Closing runs the same finish sequence as Parar, but without Parar's enabled check, so it
    ''' also runs when no trend was started; buttons and pause state are not reset here.
    ''' </summary>
    Private Sub frmWBT306_Chart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        gintOnLineStatus = gintOnLineStatus And Not (4)

        fblnIsFinishingTrendWBT306 = True

        Dim Blank = FunblnUpdateChartWBT306(True)
        fblnIsFinishingTrendWBT306 = True
        Blank = FunblnUpdateChartWBT306(True)
        fblnIsFinishingTrendWBT306 = True
        Blank = FunblnUpdateChartWBT306(True)

    End Sub

    ''' <summary>
    ''' fblnControlChart is True only while the pickers and controls are being set up and is reset
    ''' to False at the end of Load.
    ''' </summary>
    Private Sub frmWBT306_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        fblnControlChart = True

        ' All four pickers start at the current time, so the start and end of the range begin
        ' equal.
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        ' The picker values are copied into the dtDataInicial to dtTimeFinal fields so they hold
        ' the same starting range.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        ' The axis cursors and their ValueChanged handler are created inside this call, so
        ' OnValueChanged cannot run before it.
        Sub_LoadControls()

        fblnControlChart = False


    End Sub

    ''' <summary>
    ''' Adds a text column Date_Time_Text to the equipment's _Grafico table when it is absent and
    ''' copies every row's Date_Time into it in IndexTotal order.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()

        Dim dbDatabase As DAO.Database


        Dim varSeq As String
        Dim rstDados As DAO.Recordset
        Dim strTabelaConvertida As String = ""


        Try
            ' The wait cursor is shown during the conversion and turned off on both the normal and
            ' the error path.
            System.Windows.Forms.Application.UseWaitCursor = True

            dbDatabase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            Dim sintIDEqui As Integer
            Dim strNomeEqui As String = ""
            Sub_GetIDandNomeEqui(sintIDEqui, strNomeEqui)


            ' The column is added and filled only when it is absent. A pass that fails midway
            ' removes it again (below), so the next call fills every row.
            If MOD_FunBool_CampoExistente(dbDatabase, strNomeEqui + "_Grafico", "Date_Time_Text") = False Then

                ' Adicona a tabela os novos campos 
                strTabelaConvertida = strNomeEqui + "_Grafico"
                ' The new column is dbText with size 255; rows are then walked and edited one at a
                ' time.
                Mod_SubAdicionaCampo(dbDatabase, strNomeEqui + "_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)
                varSeq = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rstDados = dbDatabase.OpenRecordset(varSeq, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rstDados.EOF = False Then
                    While rstDados.EOF = False
                        rstDados.Edit()
                        ' Writing the Date_Time value into a text field stores it in the text form
                        ' DAO gives it.
                        rstDados.Fields("Date_Time_Text").Value = rstDados.Fields("Date_Time").Value
                        rstDados.Update()
                        rstDados.MoveNext()
                    End While
                    rstDados.MoveLast()
                End If
                rstDados.Close()
                ' Clearing the table name marks the conversion as complete, so the Catch below
                ' keeps the column.
                strTabelaConvertida = ""
            End If
            ' The database is closed whether or not the column was added.
            dbDatabase.Close()

            System.Windows.Forms.Application.UseWaitCursor = False


        Catch ex As Exception
            System.Windows.Forms.Application.UseWaitCursor = False
            ' The message box and the column removal happen only when the failure came during
            ' conversion; a failure before that, such as opening the database, ends silently.
            If strTabelaConvertida <> "" Then
                ' A partly filled column is removed so the next call converts the table again.
                Try
                    If rstDados IsNot Nothing Then rstDados.Close()
                    ' Errors while closing or deleting the column are ignored so that the original
                    ' error is still reported.
                    ModSub_DeletaCampo(dbDatabase, strTabelaConvertida, "Date_Time_Text")
                Catch
                End Try
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End If
            ' The database is closed here as well, for a failure that happened before the normal
            ' close.
            If dbDatabase IsNot Nothing Then dbDatabase.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Checks the six integer columns Ano, Mes, Dia, Hora, Minuto and Segundo one at a time; each
    ''' missing one is added and filled from Date_Time, so a table that has some of them gets only
    ''' the others.
    ''' </summary>
    Private Sub Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

        Try

            Dim dbDatabase As DAO.Database

            Dim varSeq As String
            Dim rstDados As DAO.Recordset

            Dim sintIDEqui As Integer
            Dim strNomeEqui As String = ""
            Dim dtDate As Date
            Sub_GetIDandNomeEqui(sintIDEqui, strNomeEqui)

            System.Windows.Forms.Application.UseWaitCursor = True

            dbDatabase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Try

            ' Each missing column gets its own pass: a fresh recordset over all rows in IndexTotal
            ' order, CDate on Date_Time, and one date part written per row.
            If MOD_FunBool_CampoExistente(dbDatabase, strNomeEqui + "_Grafico", "Ano") = False Then
                Mod_SubAdicionaCampo(dbDatabase, strNomeEqui + "_Grafico", "Ano", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                varSeq = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rstDados = dbDatabase.OpenRecordset(varSeq, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rstDados.EOF = False Then
                    While rstDados.EOF = False
                        ' CDate throws on a Null or unparsable Date_Time, which closes the
                        ' database in the Finally and jumps to the outer Catch, so the remaining
                        ' columns are not checked in that call.
                        dtDate = CDate(rstDados.Fields("Date_Time").Value)
                        rstDados.Edit()
                        rstDados.Fields("Ano").Value = dtDate.Year
                        rstDados.Update()
                        rstDados.MoveNext()
                    End While
                    rstDados.MoveLast()
                End If
                rstDados.Close()
            End If

            ' Mes holds Date_Time's month, 1 to 12.
            If MOD_FunBool_CampoExistente(dbDatabase, strNomeEqui + "_Grafico", "Mes") = False Then
                Mod_SubAdicionaCampo(dbDatabase, strNomeEqui + "_Grafico", "Mes", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                varSeq = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rstDados = dbDatabase.OpenRecordset(varSeq, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rstDados.EOF = False Then
                    While rstDados.EOF = False
                        dtDate = CDate(rstDados.Fields("Date_Time").Value)
                        rstDados.Edit()
                        rstDados.Fields("Mes").Value = dtDate.Month
                        rstDados.Update()
                        rstDados.MoveNext()
                    End While
                    rstDados.MoveLast()
                End If
                rstDados.Close()
            End If

            ' Dia holds the day of the month, 1 to 31.
            If MOD_FunBool_CampoExistente(dbDatabase, strNomeEqui + "_Grafico", "Dia") = False Then
                Mod_SubAdicionaCampo(dbDatabase, strNomeEqui + "_Grafico", "Dia", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                varSeq = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rstDados = dbDatabase.OpenRecordset(varSeq, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rstDados.EOF = False Then
                    While rstDados.EOF = False
                        dtDate = CDate(rstDados.Fields("Date_Time").Value)
                        rstDados.Edit()
                        rstDados.Fields("Dia").Value = dtDate.Day
                        rstDados.Update()
                        rstDados.MoveNext()
                    End While
                    rstDados.MoveLast()
                End If
                rstDados.Close()
            End If

            ' Hora holds the hour in 24-hour form, 0 to 23, which is what the cursor query
            ' compares against.
            If MOD_FunBool_CampoExistente(dbDatabase, strNomeEqui + "_Grafico", "Hora") = False Then
                Mod_SubAdicionaCampo(dbDatabase, strNomeEqui + "_Grafico", "Hora", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                varSeq = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rstDados = dbDatabase.OpenRecordset(varSeq, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rstDados.EOF = False Then
                    While rstDados.EOF = False
                        dtDate = CDate(rstDados.Fields("Date_Time").Value)
                        rstDados.Edit()
                        rstDados.Fields("Hora").Value = dtDate.Hour
                        rstDados.Update()
                        rstDados.MoveNext()
                    End While
                    rstDados.MoveLast()
                End If
                rstDados.Close()
            End If

            ' Minuto holds 0 to 59.
            If MOD_FunBool_CampoExistente(dbDatabase, strNomeEqui + "_Grafico", "Minuto") = False Then
                Mod_SubAdicionaCampo(dbDatabase, strNomeEqui + "_Grafico", "Minuto", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                varSeq = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rstDados = dbDatabase.OpenRecordset(varSeq, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rstDados.EOF = False Then
                    While rstDados.EOF = False
                        dtDate = CDate(rstDados.Fields("Date_Time").Value)
                        rstDados.Edit()
                        rstDados.Fields("Minuto").Value = dtDate.Minute
                        rstDados.Update()
                        rstDados.MoveNext()
                    End While
                    rstDados.MoveLast()
                End If
                rstDados.Close()
            End If


            ' Segundo holds whole seconds, 0 to 59, matching the truncated second used by the
            ' cursor query.
            If MOD_FunBool_CampoExistente(dbDatabase, strNomeEqui + "_Grafico", "Segundo") = False Then
                Mod_SubAdicionaCampo(dbDatabase, strNomeEqui + "_Grafico", "Segundo", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                varSeq = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rstDados = dbDatabase.OpenRecordset(varSeq, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rstDados.EOF = False Then
                    While rstDados.EOF = False
                        dtDate = CDate(rstDados.Fields("Date_Time").Value)
                        rstDados.Edit()
                        rstDados.Fields("Segundo").Value = dtDate.Second
                        rstDados.Update()
                        rstDados.MoveNext()
                    End While
                    rstDados.MoveLast()
                End If
                rstDados.Close()
            End If


            Finally
                ' The database is closed whether or not the six checks succeed.
                dbDatabase.Close()
            End Try

            ' The wait cursor is turned off on success here and on failure in the Catch, where the
            ' error text is shown.
            System.Windows.Forms.Application.UseWaitCursor = False


        Catch ex As Exception
            System.Windows.Forms.Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the combo boxes, gets the chart and creates the axis cursors; Load calls it once with
    ''' fblnControlChart set.
    ''' </summary>
    Private Sub Sub_LoadControls()
        ' CursorPen mixes localized labels from GetStrings with fixed English names; labels are
        ' added in this order.
        CursorPen.Items.Add(GetStrings(584 + gintLanguage))
        CursorPen.Items.Add(GetStrings(585 + gintLanguage))
        CursorPen.Items.Add("Brix XS")
        CursorPen.Items.Add("Brix RS")
        CursorPen.Items.Add(GetStrings(588 + gintLanguage))
        CursorPen.Items.Add(GetStrings(589 + gintLanguage))
        CursorPen.Items.Add("Temp Amb")


        ' Item positions matter: OnValueChanged treats index 2, Data Cursor, as the mode that
        ' reads the database.
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' Both axes offer the same five snap modes in the same order.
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

        ' m_Chart is the first chart of the control, the same one selected at the end.
        m_Chart = Me.chartControl.Charts(0)


        m_HorizontalAxisCursor = New NAxisCursor()
        ' Both cursors report through OnValueChanged, which reads both cursor values on every
        ' change of either one.
        m_HorizontalAxisCursor.BeginEndAxis = Fix(0)
        ' Handle the value changed event, so we can update the textboxes
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged


        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = Fix(2)
        ' Handle the value changed event, so we can update the textboxes
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = Fix(2)
        ' Handle the value changed event, so we can update the textboxes
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged


        ' Defaults are chosen after the items exist; tool index 0, None, keeps the database lookup
        ' off until Data Cursor is picked.
        MouseMoveCheckBox.Checked = True

        ' Select default tool
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim chart As NChart = chartControl.Charts(0)
        ' The controller's selection is cleared and then set to the first chart, so that chart
        ' alone is selected.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub

#End Region


End Class
