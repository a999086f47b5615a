' Appends one sample per call to a Jet history table and redraws a line chart of 16 channels plus
' ambient temperature from that table. FunblnUpdateChartWUC712 opens the history database at the
' shared path in gstructDadosTrend, numbers a new row after the last stored one, and fills it from
' Trab.mdb (or with zeros on a read error). It then either refreshes the chart or has
' SubUpdateWUC712Chart reload the current sequence. SubUpdateWUC712Chart ends by calling
' ShowScale, whose axis choice overrides the bindings set just before it. Closing the form clears
' the shared path, so later update calls end in the error handler.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Garravel.TrendEngine


Imports DAO


Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

#Region " Private Fields "




#End Region


    ''' <summary>
    ''' Puts the main menu and toolbar back through frmMain and clears the shared history path, so
    ''' update calls made after closing cannot reach the database. Also closes frmHistorico if it is
    ''' open.
    ''' </summary>
    Private Sub frmWUC712_Chart_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If
    End Sub

#Region "    Function FunblnUpdateChartWUC712 "

    ''' <summary>
    ''' Fonction qui se charge de faire l'acquisition des valeurs analogiques 
    ''' </summary>
    ''' <param name="pblnErrorLeitura"></param>
    ''' <returns></returns>
    ''' <remarks>gérer l'absence des valeurs du Tamb</remarks>
    Public Function FunblnUpdateChartWUC712(ByVal pblnErrorLeitura As Boolean) As Boolean

        ' Returns True only when the whole path runs; any error leaves the default False.
        Dim strSQL As String = ""
        Dim Bd As Database

        Dim sngReadValue As Single
        Dim strID As String = String.Empty
        Dim rsHistorico As Recordset
        Dim lngIndexTotal As Integer = 0
        Dim lngIndex As Integer = 0
        Dim intI As Integer = 0

        Dim lngSequencia As Integer = 0

        ' Any failure, such as an empty history path after the form has closed, goes to SubErro.
        ' SubErro prints the message, then closes the recordset and database.
        On Error GoTo SubErro

        ' The database path comes from shared state that the FormClosed handler clears.
        Bd = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)


        ' Sorting by IndexTotal makes the last record of this dynaset the newest row, which
        ' MoveLast then reaches. The new row is added through the same recordset.
        strSQL = "SELECT * FROM WUC712_grafico ORDER BY IndexTotal ASC;"

        'Get the last Index
        rsHistorico = Bd.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        ' EOF right after opening means the table is empty, so numbering starts at 1 in sequence
        ' 1.
        If rsHistorico.EOF = False Then

            rsHistorico.MoveLast()

            ' The counters continue from the last row: Index and IndexTotal grow by one and
            ' Sequencia is carried over.
            lngIndexTotal = rsHistorico.Fields("IndexTotal").Value
            lngIndex = rsHistorico.Fields("Index").Value
            lngSequencia = rsHistorico.Fields("Sequencia").Value

            lngIndex = lngIndex + 1
            lngIndexTotal = lngIndexTotal + 1

        Else
            lngIndexTotal = 1
            lngIndex = 1
            lngSequencia = 1
        End If

        ' Sequences roll over after 19999 rows. Example: last row Sequencia 3, Index 19999 gives a
        ' new Index of 20000, so this row becomes Sequencia 4, Index 1. IndexTotal keeps counting
        ' across sequences.
        If lngIndex = 20000 Then
            lngSequencia = lngSequencia + 1
            lngIndex = 1
        End If

        rsHistorico.AddNew()


        rsHistorico.Fields("Sequencia").Value = lngSequencia
        rsHistorico.Fields("Index").Value = lngIndex

        ' Set to 1 for every row written here.
        rsHistorico.Fields("Varredura").Value = 1

        rsHistorico.Fields("Tipo_Grafico").Value = 1

        rsHistorico.Fields("IndexTotal").Value = lngIndexTotal

        ' Steps 1 to 16 fill Canal_1..Canal_16. Step 17 handles ambient temperature, and the same
        ' index 17 selects its check box and text box.
        For intI = 1 To 17
            'un BDD  similaire pour le RDU, WUI, WMB, WEA
            If pblnErrorLeitura Then
                If intI <> 17 Then
                    rsHistorico.Fields("Canal_" & CStr(intI)).Value = 0
                Else
                    rsHistorico.Fields("TAMB").Value = 0
                End If
            Else
                If intI <> 17 Then
                    'pour le TDU récup. les données pour le GRAPHIQUE UNIQUMENT. 

                    strSQL = String.Format("SELECT * FROM [WUC712_Modbus] WHERE Mnemonico = 'EAI{0}' ;", intI)

                    ' The mnemonic is built from the loop index: intI = 5 queries Mnemonico =
                    ' 'EAI5' in Trab.mdb.
                    sngReadValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                    rsHistorico.Fields("Canal_" & CStr(intI)).Value = sngReadValue
                    'WARNING  
                    If Me.fArrayOfCheckBox(intI).Checked Then
                        Me.fArrayOfTextBox(intI).Text = sngReadValue
                    Else
                        Me.fArrayOfTextBox(intI).Text = String.Empty
                    End If
                Else
                    strSQL = "SELECT * FROM [WUC712_Modbus] WHERE Mnemonico = 'TAMB' ;"
                    sngReadValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                    rsHistorico.Fields("TempAmbiente").Value = sngReadValue
                    'WARNING  
                    If Me.fArrayOfCheckBox(intI).Checked Then
                        Me.fArrayOfTextBox(intI).Text = sngReadValue
                    Else
                        Me.fArrayOfTextBox(intI).Text = String.Empty
                    End If
                End If
            End If

        Next

        ' The timestamp is stored twice: as a date, which the chart uses for its X values, and as
        ' text.
        rsHistorico.Fields("Date_Time").Value = Date.Now
        rsHistorico.Fields("date_Time_Text").Value = Date.Now.ToString()

        Dim intTotalEquipID As Integer = 0
        Dim strNomeEqui As String = ""

        ' The value left in intTotalEquipID after this call is stored as Tipo_Equip.
        Sub_GetIDandNomeEqui(intTotalEquipID, strNomeEqui)

        rsHistorico.Fields("Tipo_Equip").Value = intTotalEquipID

        ' le garravel version 1.3
        rsHistorico.Update(1, False)

        ' The recordset and database are closed here before chart work, so a chart failure still
        ' jumps to SubErro, whose Close calls then run under Resume Next.
        rsHistorico.Close()

        Bd.Close()

        ' When the interactivity combo is on its fourth entry, the series are not reloaded: the
        ' bottom scroll bar is shown and the chart is only repainted. Otherwise the scroll bar is
        ' hidden and only the current sequence is reloaded, so the chart shows the rows of one
        ' sequence.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = False
            SubUpdateWUC712Chart(lngSequencia)
        End If


        ' Only the first pending flag in this chain is cleared per call; the others wait for later
        ' calls. Each flag gets its own tmrFormShow interval, so the interval identifies which
        ' form was requested.
        If gblnShowFormGrafico = True Then   'Mostrar Formulário de Gráficos
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1  '  1 - gblnShowFormGrafico
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowFormMonitoracao = True Then   'Mostrar Formulário de Monitoração
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True


        ElseIf gblnShowfrmConfigWUI211 = True Then   'Mostrar Configuração Teletransmissor WUI 211
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True


        ElseIf gblnShowfrmTestComm = True Then   'Mostrar form do teste de comunicação
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True


        ElseIf gblnShowfrmMonitoraAlarme = True Then   'Mostrar Monitoração de Alarme
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True


        ElseIf gblnShowfrmWMP511 = True Then   'Mostrar Monitoração de Alarme
            gblnShowfrmWMP511 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True



        ElseIf gblnShowfrmConfigWUC712 = True Then   'Mostrar form Configuração do WUC712
            gblnShowfrmConfigWUC712 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmWUC712_Dwl_Up = True Then   'Mostrar form download e upload do WUC712
            gblnShowfrmWUC712_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True


        ElseIf gblnShowfrmMonitoraAlarmeWMB101 = True Then   'Mostrar form Monitoração de Alarme do WMB101
            gblnShowfrmMonitoraAlarmeWMB101 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWMB101 = True Then   'Mostrar form Configuração do WMB101
            gblnShowfrmConfigWMB101 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUC401 = True Then   'Mostrar form Configuração do WUC401
            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigI200 = True Then   'Mostrar form Configuração do I200
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True


        End If

        FunblnUpdateChartWUC712 = True
        Exit Function

SubErro:
        Debug.Print(Err.Description)
        Resume SubFecha
SubFecha:
        ' Resume Next lets the Close calls pass even when a recordset or database was never opened
        ' or is already closed.
        On Error Resume Next
        rsHistorico.Close()
        Bd.Close()
    End Function

#End Region

#Region " ShowScale "

    ''' <summary>
    ''' Shows or hides the 15 extra value axes (channels 2–16 and temperature). When they are shown,
    ''' series 2–16 and the temperature series stop plotting on the left axis. When they are hidden,
    ''' those series are put back on the left axis. Channel 1 is not touched and stays on the left
    ''' axis.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        m_AxDarkBlue_C2.Visible = pblnShow
        m_AxDarkCyan_C3.Visible = pblnShow
        m_AxDarkGoldenrod_C4.Visible = pblnShow
        m_AxDarkGray_C5.Visible = pblnShow
        m_AxDarkGreen_C6.Visible = pblnShow
        m_AxDarkKhaki_C7.Visible = pblnShow
        m_AxDarkMagenta_C8.Visible = pblnShow
        m_AxDarkOrange_C9.Visible = pblnShow
        m_AxDarkRed_C10.Visible = pblnShow
        m_AxDarkSalmon_C11.Visible = pblnShow
        m_AxDarkSeaGreen_C12.Visible = pblnShow
        m_AxDarkTurquoise_C13.Visible = pblnShow
        m_AxDarkViolet_C14.Visible = pblnShow

        m_AxDeepPink_C15.Visible = pblnShow
        m_AxLightBlue_C16.Visible = pblnShow

        m_AxMagenta_TEMP.Visible = pblnShow

        If pblnShow Then

            Me.NlineCanal2.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal3.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal4.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal5.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal6.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal7.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal8.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal9.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal10.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal11.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal12.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal13.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal14.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal15.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanal16.DisplayOnAxis(StandardAxis.Left, False)

            Me.NlineTempAmb.DisplayOnAxis(StandardAxis.Left, False)

        Else
            Me.NlineCanal2.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal3.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal4.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal5.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal6.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal7.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal8.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal9.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal10.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal11.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal12.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal13.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal14.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal15.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineCanal16.DisplayOnAxis(StandardAxis.Left, True)
            Me.NlineTempAmb.DisplayOnAxis(StandardAxis.Left, True)
        End If
    End Sub
#End Region

#Region " SubUpdateWUC712Chart  "

    ''' <summary>
    ''' Mise à jour des courbes à partir de la DB
    ''' </summary>
    ''' <param name="pintSequence"></param>
    ''' <remarks></remarks>
    Public Sub SubUpdateWUC712Chart(ByVal pintSequence As Integer)

        Dim oleDBConnTrend As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection
        Dim oleDBCmdSeriesReadDataStream As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
        Dim oleDBAdapterTrend As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter

        ' Uses the same shared path as the DAO writer, so it reads the row just appended.
        oleDBConnTrend.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        oleDBCmdSeriesReadDataStream.Connection = oleDBConnTrend
        oleDBCmdSeriesReadDataStream.CommandText = "Select * From WUC712_Grafico WHERE Sequencia = " & CStr(pintSequence) & " ORDER BY IndexTotal ASC ;"
        oleDBAdapterTrend.SelectCommand = oleDBCmdSeriesReadDataStream

        'On remplit manuellement le DataTable
        Dim dataTableTemp As System.Data.DataTable = New System.Data.DataTable()
        ' Fill opens the closed connection itself and closes it again afterwards.
        oleDBAdapterTrend.Fill(dataTableTemp)


        'Remplir cada Série (Eixo) com os valores
        NlineCanal1.Values.Clear()
        ' Each series is cleared before refilling so its Y and X counts both equal the row count.
        ' Without Clear, the rows would pile up on every call.
        NlineCanal1.Values.FillFromDataTable(dataTableTemp, "Canal_1")
        NlineCanal1.XValues.Clear()
        NlineCanal1.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal2.Values.Clear()
        NlineCanal2.Values.FillFromDataTable(dataTableTemp, "Canal_2")
        NlineCanal2.XValues.Clear()
        NlineCanal2.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal3.Values.Clear()
        NlineCanal3.Values.FillFromDataTable(dataTableTemp, "Canal_3")
        NlineCanal3.XValues.Clear()
        NlineCanal3.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal4.Values.Clear()
        NlineCanal4.Values.FillFromDataTable(dataTableTemp, "Canal_4")
        NlineCanal4.XValues.Clear()
        NlineCanal4.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal5.Values.Clear()
        NlineCanal5.Values.FillFromDataTable(dataTableTemp, "Canal_5")
        NlineCanal5.XValues.Clear()
        NlineCanal5.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal6.Values.Clear()
        NlineCanal6.Values.FillFromDataTable(dataTableTemp, "Canal_6")
        NlineCanal6.XValues.Clear()
        NlineCanal6.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal7.Values.Clear()
        NlineCanal7.Values.FillFromDataTable(dataTableTemp, "Canal_7")
        NlineCanal7.XValues.Clear()
        NlineCanal7.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal8.Values.Clear()
        NlineCanal8.Values.FillFromDataTable(dataTableTemp, "Canal_8")
        NlineCanal8.XValues.Clear()
        NlineCanal8.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal9.Values.Clear()
        NlineCanal9.Values.FillFromDataTable(dataTableTemp, "Canal_9")
        NlineCanal9.XValues.Clear()
        NlineCanal9.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal10.Values.Clear()
        NlineCanal10.Values.FillFromDataTable(dataTableTemp, "Canal_10")
        NlineCanal10.XValues.Clear()
        NlineCanal10.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal11.Values.Clear()
        NlineCanal11.Values.FillFromDataTable(dataTableTemp, "Canal_11")
        NlineCanal11.XValues.Clear()
        NlineCanal11.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal12.Values.Clear()
        NlineCanal12.Values.FillFromDataTable(dataTableTemp, "Canal_12")
        NlineCanal12.XValues.Clear()
        NlineCanal12.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal13.Values.Clear()
        NlineCanal13.Values.FillFromDataTable(dataTableTemp, "Canal_13")
        NlineCanal13.XValues.Clear()
        NlineCanal13.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal14.Values.Clear()
        NlineCanal14.Values.FillFromDataTable(dataTableTemp, "Canal_14")
        NlineCanal14.XValues.Clear()
        NlineCanal14.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal15.Values.Clear()
        NlineCanal15.Values.FillFromDataTable(dataTableTemp, "Canal_15")
        NlineCanal15.XValues.Clear()
        NlineCanal15.XValues.FillFromDataTable(dataTableTemp, "Date_Time")

        NlineCanal16.Values.Clear()
        NlineCanal16.Values.FillFromDataTable(dataTableTemp, "Canal_16")
        NlineCanal16.XValues.Clear()
        NlineCanal16.XValues.FillFromDataTable(dataTableTemp, "Date_Time")


        'une valeur analogique
        NlineTempAmb.Values.Clear()
        NlineTempAmb.Values.FillFromDataTable(dataTableTemp, "TempAmbiente")
        NlineTempAmb.XValues.Clear()
        NlineTempAmb.XValues.FillFromDataTable(dataTableTemp, "Date_Time")


        ' Axis ranges are adjusted after all series hold their new values.
        AjusteScalaEixos()

        ' A new configurator replaces the bottom axis settings on each call. Labels use a
        ' two-digit year and a 24-hour clock.
        Dim DateTimeConfigurator As New NDateTimeScaleConfigurator()

        ' Specify a date time value formatter
        DateTimeConfigurator.EnableUnitSensitiveFormatting = False
        DateTimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

        ' Tilt the labels for 45 degrees
        DateTimeConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45.0F)

        ' Set a label font
        DateTimeConfigurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

        Me.m_Chart.Axis(StandardAxis.Bottom).ScaleConfigurator = DateTimeConfigurator


        ' Every series is bound to the left axis here. ShowScale at the end may detach series 2–16
        ' and temperature again, so ShowScale must stay after these calls.
        MostrarMarcador_Valor(NlineCanal1, False, False)
        Me.NlineCanal1.DisplayOnAxis(StandardAxis.Left, True)


        MostrarMarcador_Valor(NlineCanal2, False, False)
        Me.NlineCanal2.DisplayOnAxis(StandardAxis.Left, True)

        MostrarMarcador_Valor(NlineCanal3, False, False)
        Me.NlineCanal3.DisplayOnAxis(StandardAxis.Left, True)

        MostrarMarcador_Valor(NlineCanal4, False, False)

        Me.NlineCanal4.DisplayOnAxis(StandardAxis.Left, True)
        ' Series names are set from channel 4 onward and for temperature. Channels 1–3 keep their
        ' existing names.
        Me.NlineCanal4.Name = "Canal 4"

        MostrarMarcador_Valor(NlineCanal5, False, False)

        Me.NlineCanal5.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal5.Name = "Canal 5"
        MostrarMarcador_Valor(NlineCanal6, False, False)

        Me.NlineCanal6.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal6.Name = "Canal 6"
        MostrarMarcador_Valor(NlineCanal7, False, False)

        Me.NlineCanal7.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal7.Name = "Canal 7"
        MostrarMarcador_Valor(NlineCanal8, False, False)

        Me.NlineCanal8.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal8.Name = "Canal 8"
        MostrarMarcador_Valor(NlineCanal9, False, False)

        Me.NlineCanal9.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal9.Name = "Canal 9"
        MostrarMarcador_Valor(NlineCanal10, False, False)

        Me.NlineCanal10.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal10.Name = "Canal 10"
        MostrarMarcador_Valor(NlineCanal11, False, False)

        Me.NlineCanal11.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal11.Name = "Canal 11"
        MostrarMarcador_Valor(NlineCanal12, False, False)

        Me.NlineCanal12.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal12.Name = "Canal 12"
        MostrarMarcador_Valor(NlineCanal13, False, False)

        Me.NlineCanal13.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal13.Name = "Canal 13"
        MostrarMarcador_Valor(NlineCanal14, False, False)

        Me.NlineCanal14.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal14.Name = "Canal 14"
        MostrarMarcador_Valor(NlineCanal15, False, False)

        Me.NlineCanal15.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal15.Name = "Canal 15"
        MostrarMarcador_Valor(NlineCanal16, False, False)

        Me.NlineCanal16.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineCanal16.Name = "Canal 16"


        MostrarMarcador_Valor(NlineTempAmb, False, False)

        Me.NlineTempAmb.DisplayOnAxis(StandardAxis.Left, True)
        Me.NlineTempAmb.Name = "Temp Amb"

        ' Takes the filled DataTable, so it must run before the table is disposed below.
        UpdateAxis(dataTableTemp)

        ShowSeriesChart()
        ' Reapplies the user's scale choice, which overrides the left-axis bindings set above.
        ShowScale(Me.chkShowScale.Checked)

        chartControl.Refresh()

        'liberar recurso (memória)
        oleDBConnTrend.Dispose()
        oleDBCmdSeriesReadDataStream.Dispose()
        oleDBAdapterTrend.Dispose()
        dataTableTemp.Dispose()

    End Sub

#End Region

End Class
