' Handles the trend chart window: it loads the controls, places axis cursors and keeps their
' readouts current, and upgrades the history table. It reads and changes the "<equipment>_grafico"
' table of a DAO history database. Sub_LoadControls builds the combo boxes, m_Chart and the two
' NAxisCursor fields. UpdateCursorFromControls later attaches those cursors to the axes of the
' chosen pen, so it expects Sub_LoadControls to have run first. When a cursor moves,
' OnValueChanged shows its position and, in "Data Cursor" mode, looks up the history row for that
' second. The row lookup depends on the Ano/Mes/Dia/Hora/Minuto/Segundo columns that
' Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg adds and fills from Date_Time.
Imports System.Resources
Imports System.ComponentModel

Imports Nevron.Chart
Imports Nevron.Chart.Windows
Imports Nevron.Presentation.Chart
Imports Nevron.GraphicsCore
Imports Nevron.GraphicsCore.Windows
Imports Nevron.Chart.WinForm

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every ValueChanged of either axis cursor. It always refreshes the two coordinate
    ''' boxes, and it queries the database only in Data Cursor mode.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' OnValueChanged(..) is used as a handler for the NAxisCursor ValueChanged
        ' event. This handler is especially useful if the NAxisCursor is 
        ' going to be used to retrieve numeric values for a given X and/or Y
        ' axis. If the two NAxisCursor marker's BeginEndAxis property is set
        ' to the appropiate axis index (except None option), then they can 
        ' be used to retrieve X/Y values for the two axis correspondingly. 
        ' By handling the ValueChanged event, the new axis cursor location 
        ' is retrieved and can be returned to the user.


        XAxisTextBox.Text = CStr(DateTime.FromOADate(m_HorizontalAxisCursor.Value))
        ' The vertical cursor value is shown rounded to three decimals, so 12.34567 is displayed
        ' as "12.346".
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString


        ' Declared before the Try so the Catch can hand whatever was opened to Sub_FecharDAO.
        Dim rdoHistorico As DAO.Recordset = Nothing
        Dim db As DAO.Database = Nothing
        Try
            Dim sintIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            ' Fills strNomeEqui by reference, and that name is the prefix of the "_grafico" table
            ' queried below.
            Call Sub_GetIDandNomeEqui(sintIDEqui, strNomeEqui)

            ' Index 2 is "Data Cursor", the third item added to InteractivityToolComboBox in
            ' Sub_LoadControls. In every other mode only the two coordinate boxes above change.
            If InteractivityToolComboBox.SelectedIndex = 2 Then
                ' The horizontal cursor runs along the time axis and holds an OLE Automation date:
                ' whole days plus a fraction of a day. A fractional part of .5, for example, is
                ' 12:00:00.
                Dim dtaCursor As Date = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
                db = DAODBEngine_Definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
                Dim dblValorX As Double = m_HorizontalAxisCursor.Value
                ' The row is matched on Sequencia and on the split date columns down to the whole
                ' second, and any sub-second part of the cursor is ignored. A cursor time with no
                ' sample in that exact second finds no row.
                Dim strSQL As Object = "SELECT * FROM " & strNomeEqui & "_grafico WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
                    " AND Ano = " & dtaCursor.Year & " AND MES = " & dtaCursor.Month & " AND DIA = " & dtaCursor.Day & _
                    " AND HORA = " & dtaCursor.Hour & " And Minuto = " & dtaCursor.Minute & " And Segundo = " & dtaCursor.Second & ";"
                ' Each lookup opens the history file again and closes it afterwards, so nothing
                ' stays open between cursor moves.
                rdoHistorico = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' When no row matches, the channel boxes and txtAxisX keep the values from the
                ' previous successful lookup.
                If rdoHistorico.EOF = False Then
                    ' For each channel, the box is filled from its column when its checkbox is
                    ' ticked and cleared otherwise. A Null field makes CStr throw, which jumps to
                    ' the Catch and leaves the boxes after it unchanged.
                    If chkCanalXS.Checked Then
                        txtCanalXS.Text = CStr(rdoHistorico.Fields("CXSV").Value)
                    Else
                        txtCanalXS.Text = String.Empty
                    End If
                    If chkCanalRS.Checked Then
                        txtCanalRS.Text = CStr(rdoHistorico.Fields("CRSV").Value)
                    Else
                        txtCanalRS.Text = String.Empty
                    End If
                    If chkCanalXSLin.Checked Then
                        txtXSLin.Text = CStr(rdoHistorico.Fields("CXSL").Value)
                    Else
                        txtXSLin.Text = String.Empty
                    End If
                    If chkRSLin.Checked Then
                        txtRSLin.Text = CStr(rdoHistorico.Fields("CRSL").Value)
                    Else
                        txtRSLin.Text = String.Empty
                    End If
                    If chkMeta.Checked Then
                        txtMeta.Text = CStr(rdoHistorico.Fields("CM").Value)
                    Else
                        txtMeta.Text = String.Empty
                    End If
                    If chkCanalCorrente.Checked Then
                        txtCanalCorrente.Text = CStr(rdoHistorico.Fields("CCOR").Value)
                    Else
                        txtCanalCorrente.Text = String.Empty
                    End If
                    If chkTAMB.Checked Then
                        txtTAMB.Text = CStr(rdoHistorico.Fields("TEMPI").Value)
                    Else
                        txtTAMB.Text = String.Empty
                    End If
                    ' Shows the time of the row that was found, not the raw cursor value shown in
                    ' XAxisTextBox.
                    txtAxisX.Text = dtaCursor.ToString()
                End If
                ' The recordset is closed before the database that owns it.
                rdoHistorico.Close()
                db.Close()
            End If

        Catch e1 As Exception
            ' Errors are not reported to the user here; the Catch only releases the DAO objects.
            Dim Errdescription As String = Err.Description
            Call Sub_FecharDAO(rdoHistorico, db)
        End Try


    End Sub

    ''' <summary>
    ''' Returns the data point in series nearest to value by a linear scan over every point. For the
    ''' series 1, 4, 6 and value 5, the distances are 4, 1 and 1, so 4 is returned.
    ''' </summary>
    Private Function SnapToValue(ByVal series As NDataSeries, _
    ByVal value As Double) As Double

        ' An empty series has no point to snap to, so the input value is returned unchanged.
        If series.Count = 0 Then Return value

        ' The first point seeds the search, which is why the loop starts at index 1.
        Dim closestValue As Double = CDbl(series(0))
        Dim minDistance As Double = Math.Abs(closestValue - value)

        Dim i As Integer
        For i = 1 To series.Count - 1
            Dim currentValue As Double = CDbl(series(i))
            Dim distance As Double = Math.Abs(currentValue - value)
            ' The strict comparison keeps the earlier point on a tie, as in the 4 versus 6 example
            ' above.
            If distance < minDistance Then
                closestValue = currentValue
                minDistance = distance
            End If
        Next i

        Return closestValue
    End Function

    Private Sub frmWBT306_Chart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears only bit value 4 of the shared online status and leaves the other bits as they
        ' are. For example, 7 becomes 3 and 3 stays 3.
        gintOnLineStatus = gintOnLineStatus And (Not 4)

        ' Deu erro duas vezes de "can't get handle a disposed object"
        ' Para bloquear salvamento de informação na tela trend do Wbt306
        fblnIsFinishingTrendWBT306 = True
        ' The flag is set to True before each of the three FunblnUpdateChartWBT306(True) calls, so
        ' every call sees it set.
        FunblnUpdateChartWBT306(True)
        fblnIsFinishingTrendWBT306 = True
        FunblnUpdateChartWBT306(True)

        fblnIsFinishingTrendWBT306 = True
        FunblnUpdateChartWBT306(True)
    End Sub

    Private Sub frmWBT306_Chart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag stays True while the pickers and combo boxes are initialised, and their change
        ' events fire during that time. It returns to False only after Sub_LoadControls finishes.
        fblnControlChart = True
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        ' The start and end of the range are stored from the pickers, so on load both ends equal
        ' the moment the form opened, give or take the separate reads of Now.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value


        ' Sub_LoadControls sets the combo SelectedIndex values, which raises SelectedIndexChanged
        ' while fblnControlChart is still True.
        Call Sub_LoadControls()
        fblnControlChart = False
    End Sub

    ''' <summary>
    ''' Adds a 255-character text column Date_Time_Text to the equipment's _Grafico table when it is
    ''' missing. It then copies Date_Time into that column for every row in IndexTotal order. Once
    ''' the column exists, later calls only open and close the database.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim db As DAO.Database = Nothing
        Dim rdoHistorico As DAO.Recordset = Nothing
        Dim strTabelaConvertida As String = ""
        Try


            ' The wait cursor is application-wide and is switched off again on both the success
            ' path and the Catch path.
            System.Windows.Forms.Application.UseWaitCursor = True

            db = DAODBEngine_Definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Dim sintIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(sintIDEqui, strNomeEqui)
            'Cria campo Date_Time_Text após checar se o mesmo já existe
            If MOD_FunBool_CampoExistente(db, strNomeEqui & "_Grafico", "Date_Time_Text") = False Then
                ' If the copy loop below fails midway, the column is removed again (below), so
                ' the next run copies every row.
                strTabelaConvertida = strNomeEqui & "_Grafico"
                Call Mod_SubAdicionaCampo(db, strNomeEqui & "_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False) 'Uso de texto
                Dim strSQL As Object
                strSQL = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rdoHistorico = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rdoHistorico.EOF = False Then
                    Do Until rdoHistorico.EOF = True
                        rdoHistorico.Edit()
                        ' Assigning the Date value to a text field stores its string form, not the
                        ' date value.
                        rdoHistorico.Fields("Date_Time_Text").Value = rdoHistorico.Fields("Date_Time").Value
                        rdoHistorico.Update()
                        rdoHistorico.MoveNext()
                    Loop
                    rdoHistorico.MoveLast()
                End If
                rdoHistorico.Close()
                ' Clearing the name marks the copy as complete, so a later failure, for example in
                ' db.Close, no longer removes the column.
                strTabelaConvertida = ""
            End If
            db.Close()

            System.Windows.Forms.Application.UseWaitCursor = False
        Catch ex As Exception
            ' The column is rolled back and a message shown only when the failure happened after
            ' the column was added and before the copy finished. Failures outside that window are
            ' closed up silently.
            If strTabelaConvertida <> "" Then
                ' The rollback has its own empty Catch so a failed delete cannot hide the original
                ' message. Setting the recordset to Nothing stops Sub_FecharDAO below from closing
                ' it a second time.
                Try
                    If rdoHistorico IsNot Nothing Then rdoHistorico.Close()
                    rdoHistorico = Nothing
                    ModSub_DeletaCampo(db, strTabelaConvertida, "Date_Time_Text")
                Catch
                End Try
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End If
            Call Sub_FecharDAO(rdoHistorico, db)
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Adds six Integer columns (Ano, Mes, Dia, Hora, Minuto, Segundo) to the equipment's _Grafico
    ''' table, each in its own block, and fills each from the matching part of Date_Time. Each block
    ''' runs only when its column is missing, so a partly upgraded table gets only the columns it
    ''' lacks. OnValueChanged queries these columns to find the row under the cursor.
    ''' </summary>
    Private Sub Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()
        '20/07/2011 Essa sub confere os campos adicionados na última atualização do programa Ano/Mes/Dia/Hora/Min/Seg
        Dim db As DAO.Database = Nothing
        ' Declared before the Try so the Catch can release it together with the database.
        Dim rdoHistorico As DAO.Recordset = Nothing
        Try
            Dim sintIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            ' The table name is resolved once and reused by all six blocks.
            Call Sub_GetIDandNomeEqui(sintIDEqui, strNomeEqui)
            System.Windows.Forms.Application.UseWaitCursor = True

            ' One database connection serves all six blocks and is closed once at the end.
            db = DAODBEngine_Definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            'Cria campo Ano_Mes_Dia_Hora_Min_Seg após checar se o mesmo já existe
            'ANO
            If MOD_FunBool_CampoExistente(db, strNomeEqui & "_Grafico", "Ano") = False Then
                ' There is no rollback in this routine: a column added before a failure stays in
                ' place, and because each block runs only for a missing column, a later call does
                ' not return to it. A 16-bit Integer holds every value stored here, including
                ' years up to 9999.
                Call Mod_SubAdicionaCampo(db, strNomeEqui & "_Grafico", "Ano", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                Dim strSQL As Object
                strSQL = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rdoHistorico = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rdoHistorico.EOF = False Then

                    Do Until rdoHistorico.EOF = True
                        ' A Null or unconvertible Date_Time makes CDate throw, which ends the
                        ' whole routine in the Catch with a message.
                        Dim dtaAux As Date = CDate(rdoHistorico.Fields("Date_Time").Value)
                        rdoHistorico.Edit()
                        rdoHistorico.Fields("Ano").Value = dtaAux.Year
                        rdoHistorico.Update()
                        rdoHistorico.MoveNext()
                    Loop
                    rdoHistorico.MoveLast()
                End If
                rdoHistorico.Close()

            End If

            'MES
            If MOD_FunBool_CampoExistente(db, strNomeEqui & "_Grafico", "Mes") = False Then
                Call Mod_SubAdicionaCampo(db, strNomeEqui & "_Grafico", "Mes", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                Dim strSQL As Object
                strSQL = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rdoHistorico = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rdoHistorico.EOF = False Then
                    Do Until rdoHistorico.EOF = True
                        Dim dtaAux As Date = CDate(rdoHistorico.Fields("Date_Time").Value)
                        rdoHistorico.Edit()
                        ' Stores the month as 1 to 12.
                        rdoHistorico.Fields("Mes").Value = dtaAux.Month
                        rdoHistorico.Update()
                        rdoHistorico.MoveNext()
                    Loop
                    rdoHistorico.MoveLast()
                End If
                rdoHistorico.Close()

            End If

            'DIA
            If MOD_FunBool_CampoExistente(db, strNomeEqui & "_Grafico", "Dia") = False Then
                Call Mod_SubAdicionaCampo(db, strNomeEqui & "_Grafico", "Dia", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                Dim strSQL As Object
                strSQL = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rdoHistorico = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rdoHistorico.EOF = False Then
                    Do Until rdoHistorico.EOF = True
                        Dim dtaAux As Date = CDate(rdoHistorico.Fields("Date_Time").Value)
                        rdoHistorico.Edit()
                        ' Stores the day of the month as 1 to 31.
                        rdoHistorico.Fields("Dia").Value = dtaAux.Day
                        rdoHistorico.Update()
                        rdoHistorico.MoveNext()
                    Loop
                    rdoHistorico.MoveLast()
                End If
                rdoHistorico.Close()

            End If

            'Hora
            If MOD_FunBool_CampoExistente(db, strNomeEqui & "_Grafico", "Hora") = False Then
                Call Mod_SubAdicionaCampo(db, strNomeEqui & "_Grafico", "Hora", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                Dim strSQL As Object
                strSQL = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rdoHistorico = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rdoHistorico.EOF = False Then
                    Do Until rdoHistorico.EOF = True
                        Dim dtaAux As Date = CDate(rdoHistorico.Fields("Date_Time").Value)
                        rdoHistorico.Edit()
                        ' A Date_Time of 14:05:09 gives Hora 14; the next two blocks store Minuto
                        ' 5 and Segundo 9.
                        rdoHistorico.Fields("Hora").Value = dtaAux.Hour
                        rdoHistorico.Update()
                        rdoHistorico.MoveNext()
                    Loop
                    rdoHistorico.MoveLast()
                End If
                rdoHistorico.Close()

            End If

            'Minuto
            If MOD_FunBool_CampoExistente(db, strNomeEqui & "_Grafico", "Minuto") = False Then
                Call Mod_SubAdicionaCampo(db, strNomeEqui & "_Grafico", "Minuto", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                Dim strSQL As Object
                strSQL = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rdoHistorico = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rdoHistorico.EOF = False Then
                    Do Until rdoHistorico.EOF = True
                        Dim dtaAux As Date = CDate(rdoHistorico.Fields("Date_Time").Value)
                        rdoHistorico.Edit()
                        rdoHistorico.Fields("Minuto").Value = dtaAux.Minute
                        rdoHistorico.Update()
                        rdoHistorico.MoveNext()
                    Loop
                    rdoHistorico.MoveLast()
                End If
                rdoHistorico.Close()

            End If

            'SEGUNDO
            If MOD_FunBool_CampoExistente(db, strNomeEqui & "_Grafico", "Segundo") = False Then
                ' This is the last block, and the database is closed only after all six columns
                ' have been checked.
                Call Mod_SubAdicionaCampo(db, strNomeEqui & "_Grafico", "Segundo", DAO.DataTypeEnum.dbInteger, 255, False, False, False)
                Dim strSQL As Object
                strSQL = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
                rdoHistorico = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rdoHistorico.EOF = False Then
                    Do Until rdoHistorico.EOF = True
                        Dim dtaAux As Date = CDate(rdoHistorico.Fields("Date_Time").Value)
                        rdoHistorico.Edit()
                        rdoHistorico.Fields("Segundo").Value = dtaAux.Second
                        rdoHistorico.Update()
                        rdoHistorico.MoveNext()
                    Loop
                    rdoHistorico.MoveLast()
                End If
                rdoHistorico.Close()
            End If
            db.Close()

            System.Windows.Forms.Application.UseWaitCursor = False

        Catch ex As Exception
            ' The routine shows the exception text after releasing the DAO objects and resetting
            ' the wait cursor.
            Call Sub_FecharDAO(rdoHistorico, db)
            System.Windows.Forms.Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ' Closes the recordset and then the database, ignoring objects that are already closed.
    Private Sub Sub_FecharDAO(ByVal rdo As DAO.Recordset, ByVal db As DAO.Database)
        ' Each close has its own empty Catch, so a failure closing the recordset still lets the
        ' database close.
        Try
            If rdo IsNot Nothing Then rdo.Close()
        Catch
        End Try
        Try
            If db IsNot Nothing Then db.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo boxes, creates the axis cursors with their handler and selects the chart.
    ''' Item order in each combo is significant because other methods read it by SelectedIndex.
    ''' </summary>
    Private Sub Sub_LoadControls()

        ' Fill the contents of the cursor pen combo box.
        CursorPen.Items.Add(GetStrings(584 + gintLanguage))
        ' GetStrings is given a base index plus gintLanguage, so the language offset selects the
        ' caption. The seven pen items must stay in the order of Cases 0 to 6 in
        ' UpdateCursorFromControls.
        CursorPen.Items.Add(GetStrings(585 + gintLanguage))
        CursorPen.Items.Add("Brix XS") 'Brix XS
        CursorPen.Items.Add("Brix RS") 'Brix RS
        CursorPen.Items.Add(GetStrings(588 + gintLanguage))
        CursorPen.Items.Add(GetStrings(589 + gintLanguage))
        CursorPen.Items.Add("Temp Amb") 'Temp Ambiente

        ' Fill the contents of the interactivity tool combo box.
        InteractivityToolComboBox.Items.Add("None")
        ' OnValueChanged tests for index 2, which is "Data Cursor", so inserting an item before it
        ' changes that behaviour.
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' Fill the contents of the horizontal axis snap mode combo box
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        ' UpdateCursorFromControls casts SelectedIndex directly to AxisValueSnapMode, so these
        ' captions must follow that enum's numeric order.
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Fill the contents of the vertical axis snap mode combo box
        VerticalAxisSnapModeComboBox.Items.Add("None")
        ' The vertical list must keep the same order as the horizontal one, for the same cast.
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Get the chart from the chart control
        m_Chart = chartControl.Charts(0)

        ' Create the NAxisCursor instance and hook to the ValueChanged event
        ' that occures when the marker value is changed by dragging it with
        ' the mouse.
        m_HorizontalAxisCursor = New NAxisCursor()
        ' Both cursors use OnValueChanged as their handler, so either cursor moving refreshes both
        ' readouts.
        m_HorizontalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryY)
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        'When on a stacked chart display mode the same cursor instance must be added to different axis,
        'therefore create an extra NAxisCursor. 
        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' Update the position of value indicator when the mouse is moving.
        MouseMoveCheckBox.Checked = True

        'Set the default item of the combo list
        CursorPen.SelectedIndex = 0
        ' Setting SelectedIndex raises SelectedIndexChanged while fblnControlChart is still True
        ' from the Load handler.
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        'Set the selction to the chart and update control
        Dim chart As NChart = chartControl.Charts(0)
        ' Clearing first makes the chart the only selected element.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub

    ' Updates the ValueIndicator from the ElementCursor demo based on properties
    ' currently set ind UI.
    Private Sub UpdateCursorFromControls()

        ' Any exception in this routine shows the same generic message box.
        Try

            ' Set axis value snap mode
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' The snap mode is the combo index reinterpreted as the enum value, so index 2 becomes
            ' the AxisValueSnapMode member whose value is 2.
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)


            ' Removes the cursor from the Y axis chosen last time so that switching pens does not
            ' leave a stale cursor behind. On the first call the field is Nothing and this step is
            ' skipped.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' The horizontal cursor always goes on PrimaryX. Pen 0 uses PrimaryY, 2 uses
            ' SecondaryY, and 1, 3, 4, 5 and 6 use the Orange, Blue, Violet, Brown and Turquoise
            ' custom axes.
            Select Case CursorPen.SelectedIndex

                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)

                    ' keeps the selector against a single axis for all operations
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The horizontal cursor sits on the time axis, which is why OnValueChanged
                    ' reads its value as a date.
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Exit Select

                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_OrangeAxis.AxisId)

                    ' keeps the selector against a single axis for all operations
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Exit Select

                Case 2
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)

                    ' keeps the selector against a single axis for all operations
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Exit Select

                Case 3
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)

                    ' keeps the selector against a single axis for all operations
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Exit Select

                Case 4
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_VioletAxis.AxisId)

                    ' keeps the selector against a single axis for all operations
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Exit Select

                Case 5
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)

                    ' keeps the selector against a single axis for all operations
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Exit Select

                Case 6
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_TurquoiseAxis.AxisId)

                    ' keeps the selector against a single axis for all operations
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Exit Select
            End Select


            ' Set MouseAction in which cursor will be manipulated.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            ' Both cursors start from no actions and gain one flag per ticked box. With MouseDown
            ' and MouseMove ticked, for example, the value becomes MouseDown Or MouseMove.
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
            End If

            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
            End If

            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
            End If


            ' The current chart supports this property so cast it to be of the appropriate type.
            Dim cartesianChart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)
            ' Clearing before adding means repeated calls leave exactly one range selection.
            cartesianChart.RangeSelections.Clear()

            ' For vertical indicator 
            Dim rangeSelection1 As NRangeSelection = New NRangeSelection()
            ' The range selection always uses PrimaryX and PrimaryY, whichever pen the cursors
            ' were attached to.
            rangeSelection1.HorizontalAxisId = Fix(StandardAxis.PrimaryX)
            rangeSelection1.VerticalAxisId = Fix(StandardAxis.PrimaryY)
            ' It uses the same index-to-enum cast as the cursors, so the range selection snaps
            ' like them.
            rangeSelection1.HorizontalAxisValueSnapMode = _
             CType(HorizontalAxisSnapModeComboBox.SelectedIndex, _
             AxisValueSnapMode)
            rangeSelection1.VerticalAxisValueSnapMode = _
             CType(VerticalAxisSnapModeComboBox.SelectedIndex, _
             AxisValueSnapMode)
            cartesianChart.RangeSelections.Add(rangeSelection1)

        Catch ex As Exception

            ' The exception details are not shown; the message box is the only sign of a failure.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' A RadioButton raises CheckedChanged both when it becomes checked and when it becomes
    ''' unchecked. So choosing another unit also runs this handler through optMinutos losing its
    ''' check.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False

        ElseIf optHoras.Checked = True Then
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False

        Else
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True

        End If

        ' Rescales the time axis after the enabled unit has been set.
        SubUpdateScalaTempoX()

    End Sub

    ''' <summary>
    ''' Runs the same enable logic as optMinutos_CheckedChanged, then rescales the time axis for the
    ''' new minute value.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False

        ElseIf optHoras.Checked = True Then
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False

        Else
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True

        End If

        SubUpdateScalaTempoX()

    End Sub


End Class
