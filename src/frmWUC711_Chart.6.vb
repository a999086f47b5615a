' Appends one trend sample per call to the WUC711_grafico history table and then replots the chart
' from that table. FunblnUpdateChartWUC711 finds the newest row to derive the next Index,
' IndexTotal and Sequencia. It writes 16 channel readings plus ambient temperature, or zeros after
' a read error, and mirrors each reading into the form's text boxes. It closes the DAO database
' before SubUpdateWUC711Chart reopens the same file through Jet OLE DB and reloads only the
' current sequence. The history file path in Mod_General.gstructDadosTrend is shared state used by
' both reads, and the form sets it empty on close. After plotting, a chain of Mod_Comm flags arms
' frmMain.tmrFormShow. ShowScale switches the per-channel axes on or off and moves series 2 to 17
' off or back onto the primary Y axis.
#Const DEBUG = 1 '::: Setar variavel quando em ambiente de Programaçao

Imports System
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports Nevron.Chart
Imports Nevron.UI
Imports Nevron.UI.WinForm.Controls
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports System.Data.OleDb

Imports System.Data.SqlClient

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    ' Data members

    ' ====================================================================
    ' No caso de erro Leitura, grava << ZEROS >> para os Campos de Trending!!
    ' ====================================================================
    Public Function FunblnUpdateChartWUC711(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim sSQL As String = ""
        Dim strTabela As String = String.Empty
        Dim intCont As Integer = 0
        ' Holds each channel reading so the same value goes into the new record and into the
        ' matching text box.
        Dim sngValor As Single
        ' lngIndexTotal keeps increasing across sequences, while lngIndex restarts at 1 whenever a
        ' new sequence begins.
        Dim lngIndexTotal As Long


        Dim db As DAO.Database
        Dim rs As DAO.Recordset
        Dim strSql2 As String
        Dim lngIndex As Long, intSequencia As Integer

        ' Any runtime error jumps to L_Erro and skips the remaining steps. The function then
        ' returns its default False, because the True assignment near the end is never reached.
        On Error GoTo L_Erro

        'Atualiza Banco de Dados
        intCont = 0
        lngIndex = 0
        intSequencia = 0
        ' Opens the DAO history database at the shared trend path. SubUpdateWUC711Chart later
        ' reads the same path through OLE DB.
        db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Mod_General.gstructDadosTrend.strPathFileHistoricoTrend)

        ' Ordering by IndexTotal ascending makes MoveLast land on the row with the highest
        ' IndexTotal, which is the newest sample.
        strSql2 = "SELECT * FROM WUC711_grafico ORDER BY IndexTotal ASC;"
        rs = db.OpenRecordset(strSql2, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Example: the last row has IndexTotal 41999, Index 19999 and Sequencia 3. This step gives
        ' Index 20000 and IndexTotal 42000, and the rollover check below turns that into Sequencia
        ' 4 with Index 1.
        If Not (rs.EOF) Then
            rs.MoveLast()
            lngIndexTotal = rs.Fields("IndexTotal").Value
            lngIndex = rs.Fields("Index").Value
            intSequencia = rs.Fields("Sequencia").Value
            lngIndex = lngIndex + 1
            lngIndexTotal = lngIndexTotal + 1
        Else
            ' An empty table starts numbering at 1 for all three counters.
            lngIndexTotal = 1
            lngIndex = 1
            intSequencia = 1
        End If

        ' Index never stays at 20000, so each sequence holds Index values 1 to 19999 before a new
        ' sequence starts.
        If lngIndex = 20000 Then
            intSequencia = intSequencia + 1
            lngIndex = 1
        End If

        ' AddNew opens an edit buffer. Nothing is stored until rs.Update runs after all fields are
        ' set.
        rs.AddNew() 'acrescenta um novo registro
        rs.Fields("Sequencia").Value = intSequencia
        rs.Fields("Index").Value = lngIndex
        ' Varredura and Tipo_Grafico are always written as 1 by this routine.
        rs.Fields("Varredura").Value = 1
        rs.Fields("Tipo_Grafico").Value = 1
        rs.Fields("IndexTotal").Value = lngIndexTotal

        ' Iterations 1 to 16 fill the columns Canal_1 to Canal_16, and iteration 17 fills
        ' TempAmbiente. The control arrays must therefore have elements up to index 17.
        For intCont = 1 To 17    '1 a 16 sao os CANAIS mais o Canal 17 - Temp/Amb

            ' After a read error, zeros are stored for every channel and the text boxes keep
            ' whatever they showed before.
            If pblnErrorLeitura Then
                If intCont <> 17 Then
                    rs.Fields("Canal_" & intCont).Value = 0
                Else
                    rs.Fields("TempAmbiente").Value = 0
                End If

            Else
                If intCont <> 17 Then
                    ' Each channel is looked up by its mnemonic in WUC711_Modbus; for example,
                    ' intCont = 5 queries Mnemonico = 'EAI5'.
                    sSQL = String.Format("SELECT * FROM [WUC711_Modbus] WHERE Mnemonico = 'EAI{0}' ;", intCont)

                    ' The value comes from the Trab.mdb database in the application's database
                    ' folder, not from the history file opened above.
                    sngValor = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", sSQL, "Mnemonico")

                    rs.Fields("Canal_" & intCont).Value = sngValor
                    ' A text box shows the reading only when its checkbox is checked; otherwise it
                    ' is cleared. The record is written either way.
                    If fArrayOfCheckBox(intCont).Checked Then
                        ' Assigning a Single to Text relies on Visual Basic's implicit conversion
                        ' to a string.
                        fArrayOfTextBox(intCont).Text = sngValor
                    Else
                        fArrayOfTextBox(intCont).Text = String.Empty
                    End If
                Else
                    '' Temperatura Ambiente !!!!! ''
                    sSQL = "SELECT * FROM [WUC711_Modbus] WHERE Mnemonico = 'TAMB' ;"

                    ' Channel 17 is read under the mnemonic TAMB rather than an EAI name.
                    sngValor = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", sSQL, "Mnemonico")

                    rs.Fields("TempAmbiente").Value = sngValor
                    If fArrayOfCheckBox(intCont).Checked Then
                        fArrayOfTextBox(intCont).Text = sngValor
                    Else
                        fArrayOfTextBox(intCont).Text = String.Empty
                    End If
                End If

            End If

        Next

        ' Date_Time later becomes the X value of every plotted series. Date.Now is read twice, so
        ' the text copy can differ slightly from the stored value.
        rs.Fields("Date_Time").Value = Date.Now
        rs.Fields("date_Time_Text").Value = Date.Now.ToString

        'Tipo de equipamento 
        Dim intTipoEquip As Integer = 0
        Dim strNomeEquipamento As String = ""
        ' Only the equipment type number is stored in the record; the equipment name is not used
        ' in this routine.
        Mod_Comm.Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquipamento)
        rs.Fields("Tipo_Equip").Value = intTipoEquip

        ' Commits the new row. The recordset and database are then closed and set to Nothing
        ' before replotting. This way the same file is not held open by DAO while OLE DB reads it,
        ' and the L_Erro cleanup skips them on success.
        rs.Update()
        rs.Close()
        rs = Nothing
        db.Close()
        db = Nothing

        '
        'Repassando os Dados do BD para o Gráfico
        '
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            Me.chartControl.Refresh()

        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            ' Passing intSequencia plots only the current sequence. Right after a rollover, the
            ' chart therefore restarts with a single point.
            SubUpdateWUC711Chart(intSequencia)
        End If

        ' Only the first flag found set is handled per call. It is cleared and frmMain.tmrFormShow
        ' is armed with a distinct Interval: 1 to 8, then 10, 11, 12 and 17. Any other flags stay
        ' set for later calls.
        If Mod_Comm.gblnShowFormGrafico Then
            Mod_Comm.gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True

        Else
            If Mod_Comm.gblnShowFormMonitoracao Then
                Mod_Comm.gblnShowFormMonitoracao = False
                frmMain.tmrFormShow.Interval = 2
                frmMain.tmrFormShow.Enabled = True

            Else
                If Mod_Comm.gblnShowfrmConfigWUI211 Then
                    Mod_Comm.gblnShowfrmConfigWUI211 = False
                    frmMain.tmrFormShow.Interval = 3
                    frmMain.tmrFormShow.Enabled = True

                Else
                    If Mod_Comm.gblnShowfrmTestComm Then
                        Mod_Comm.gblnShowfrmTestComm = False
                        frmMain.tmrFormShow.Interval = 4
                        frmMain.tmrFormShow.Enabled = True

                    Else
                        If Mod_Comm.gblnShowfrmMonitoraAlarme Then
                            Mod_Comm.gblnShowfrmMonitoraAlarme = False
                            frmMain.tmrFormShow.Interval = 5
                            frmMain.tmrFormShow.Enabled = True

                        Else
                            If Mod_Comm.gblnShowfrmWMP511 Then
                                Mod_Comm.gblnShowfrmWMP511 = False
                                frmMain.tmrFormShow.Interval = 6
                                frmMain.tmrFormShow.Enabled = True

                            Else
                                If Mod_Comm.gblnShowfrmConfigWUC711 Then
                                    Mod_Comm.gblnShowfrmConfigWUC711 = False
                                    frmMain.tmrFormShow.Interval = 7
                                    frmMain.tmrFormShow.Enabled = True

                                Else
                                    If Mod_Comm.gblnShowfrmWUC711_Dwl_Up Then
                                        Mod_Comm.gblnShowfrmWUC711_Dwl_Up = False
                                        frmMain.tmrFormShow.Interval = 8
                                        frmMain.tmrFormShow.Enabled = True

                                    Else
                                        If Mod_Comm.gblnShowfrmMonitoraAlarmeWMB101 Then
                                            Mod_Comm.gblnShowfrmMonitoraAlarmeWMB101 = False
                                            frmMain.tmrFormShow.Interval = 10
                                            frmMain.tmrFormShow.Enabled = True

                                        Else
                                            If Mod_Comm.gblnShowfrmConfigWMB101 Then
                                                Mod_Comm.gblnShowfrmConfigWMB101 = False
                                                frmMain.tmrFormShow.Interval = 11
                                                frmMain.tmrFormShow.Enabled = True

                                            Else
                                                If Mod_Comm.gblnShowfrmConfigWUC401 Then
                                                    Mod_Comm.gblnShowfrmConfigWUC401 = False
                                                    frmMain.tmrFormShow.Interval = 12
                                                    frmMain.tmrFormShow.Enabled = True

                                                Else
                                                    If Mod_Comm.gblnShowfrmConfigI200 Then
                                                        Mod_Comm.gblnShowfrmConfigI200 = False
                                                        frmMain.tmrFormShow.Interval = 17
                                                        frmMain.tmrFormShow.Enabled = True
                                                    End If

                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                            End If

                        End If

                    End If

                End If

            End If

        End If

        ' Reached only when no error occurred, so True signals that the sample was stored and the
        ' chart was handled.
        FunblnUpdateChartWUC711 = True

' Both the error path and the normal path end here. On success rs and db are already Nothing, so
' neither Close runs again.
L_Erro:
        Debug.Print(Err.Description)
        ' After an error, closes whatever DAO objects are still open so the history file is not
        ' left held.
        If Not rs Is Nothing Then rs.Close()
        If Not db Is Nothing Then db.Close()

    End Function

    ''' <summary>
    ''' On close, the chart's menu entry and toolbar button are reset through frmMain and the shared
    ''' trend path is set empty. An open frmHistorico is also closed.
    ''' </summary>
    Private Sub frmWUC711_Chart_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        ' FunblnUpdateChartWUC711 and SubUpdateWUC711Chart both build their database access from
        ' this field, so it must be set again before either runs.
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        'Caso o form de Historico esteja aberto, ENTao fecha
        If Mod_General.MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds all 17 line series from the rows of one sequence. It then installs a date-time X
    ''' axis, names and attaches the series, and defers to UpdateAxis, ShowSeriesChart and ShowScale
    ''' before redrawing.
    ''' </summary>
    Public Sub SubUpdateWUC711Chart(ByVal pintSequence As Integer)
        ' Create a connection to the database
        Dim dbConnection As New OleDbConnection

        ' Create a command that reads the chart rows of the given sequence
        Dim dbCommand As New OleDbCommand

        ' Create a data adapter
        Dim dbDataAdapter As New OleDbDataAdapter

        ' Associate the connection and command with the adapter
        dbConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & Mod_General.gstructDadosTrend.strPathFileHistoricoTrend
        dbCommand.Connection = dbConnection
        ' Rows come back in insertion order by IndexTotal, so the points of each series follow the
        ' time they were recorded.
        dbCommand.CommandText = "Select * From WUC711_Grafico WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"
        ' The adapter opens and closes the connection itself during Fill, so no explicit Open or
        ' Close is needed.
        dbDataAdapter.SelectCommand = dbCommand


        ' Define a DataTable to hold the result
        Dim mmDataTable As New DataTable

        ' Fill the DataTable with the table from the database
        dbDataAdapter.Fill(mmDataTable)


        'CANAL_1
        NlineCanal1.Values.Clear()
        ' Each series is cleared before refilling, so calls do not accumulate points. Values and
        ' XValues come from the same table in the same row order, so each Y value pairs with its
        ' own Date_Time.
        NlineCanal1.Values.FillFromDataTable(mmDataTable, "Canal_1")
        NlineCanal1.XValues.Clear()
        NlineCanal1.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_2
        NlineCanal2.Values.Clear()
        NlineCanal2.Values.FillFromDataTable(mmDataTable, "Canal_2")
        NlineCanal2.XValues.Clear()
        NlineCanal2.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_3
        NlineCanal3.Values.Clear()
        NlineCanal3.Values.FillFromDataTable(mmDataTable, "Canal_3")
        NlineCanal3.XValues.Clear()
        NlineCanal3.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_4
        NlineCanal4.Values.Clear()
        NlineCanal4.Values.FillFromDataTable(mmDataTable, "Canal_4")
        NlineCanal4.XValues.Clear()
        NlineCanal4.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_5
        NlineCanal5.Values.Clear()
        NlineCanal5.Values.FillFromDataTable(mmDataTable, "Canal_5")
        NlineCanal5.XValues.Clear()
        NlineCanal5.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_6
        NlineCanal6.Values.Clear()
        NlineCanal6.Values.FillFromDataTable(mmDataTable, "Canal_6")
        NlineCanal6.XValues.Clear()
        NlineCanal6.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_7
        NlineCanal7.Values.Clear()
        NlineCanal7.Values.FillFromDataTable(mmDataTable, "Canal_7")
        NlineCanal7.XValues.Clear()
        NlineCanal7.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_8
        NlineCanal8.Values.Clear()
        NlineCanal8.Values.FillFromDataTable(mmDataTable, "Canal_8")
        NlineCanal8.XValues.Clear()
        NlineCanal8.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_9
        NlineCanal9.Values.Clear()
        NlineCanal9.Values.FillFromDataTable(mmDataTable, "Canal_9")
        NlineCanal9.XValues.Clear()
        NlineCanal9.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_10
        NlineCanal10.Values.Clear()
        NlineCanal10.Values.FillFromDataTable(mmDataTable, "Canal_10")
        NlineCanal10.XValues.Clear()
        NlineCanal10.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_11
        NlineCanal11.Values.Clear()
        NlineCanal11.Values.FillFromDataTable(mmDataTable, "Canal_11")
        NlineCanal11.XValues.Clear()
        NlineCanal11.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_12
        NlineCanal12.Values.Clear()
        NlineCanal12.Values.FillFromDataTable(mmDataTable, "Canal_12")
        NlineCanal12.XValues.Clear()
        NlineCanal12.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_13
        NlineCanal13.Values.Clear()
        NlineCanal13.Values.FillFromDataTable(mmDataTable, "Canal_13")
        NlineCanal13.XValues.Clear()
        NlineCanal13.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_14
        NlineCanal14.Values.Clear()
        NlineCanal14.Values.FillFromDataTable(mmDataTable, "Canal_14")
        NlineCanal14.XValues.Clear()
        NlineCanal14.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_15
        NlineCanal15.Values.Clear()
        NlineCanal15.Values.FillFromDataTable(mmDataTable, "Canal_15")
        NlineCanal15.XValues.Clear()
        NlineCanal15.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'CANAL_16
        NlineCanal16.Values.Clear()
        NlineCanal16.Values.FillFromDataTable(mmDataTable, "Canal_16")
        NlineCanal16.XValues.Clear()
        NlineCanal16.XValues.FillFromDataTable(mmDataTable, "Date_Time")

        'Temperatura Ambiente
        NlineTempAmb.Values.Clear()
        ' Ambient temperature is plotted from the TempAmbiente column with the same Date_Time X
        ' values as the channels.
        NlineTempAmb.Values.FillFromDataTable(mmDataTable, "TempAmbiente")
        NlineTempAmb.XValues.Clear()
        NlineTempAmb.XValues.FillFromDataTable(mmDataTable, "Date_Time")


        '
        ' Atualizando Parâmetros do Gráfico
        '
        Dim axis As NDateTimeScaleConfigurator
        ' AjusteScalaEixos runs before the new X configurator is installed below.
        AjusteScalaEixos()

        ' A fresh configurator replaces the previous one on each call. Unit-sensitive formatting
        ' is turned off so that every label uses the fixed day/month/year and 24-hour time format
        ' set next.
        axis = New NDateTimeScaleConfigurator
        axis.EnableUnitSensitiveFormatting = False
        axis.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

        ' Rotate label 45 degrees for more compact label layout
        axis.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
        axis.LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)

        '
        m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = axis


        'NlineCanal1
        MostrarMarcador_Valor(NlineCanal1, False, False)
        ' Every series is first placed on the primary Y axis. ShowScale, called at the end, may
        ' detach series 2 to 17 again.
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)

        'NlineCanal2
        MostrarMarcador_Valor(NlineCanal2, False, False)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)

        'NlineCanal3
        MostrarMarcador_Valor(NlineCanal3, False, False)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)

        'NlineCanal4
        MostrarMarcador_Valor(NlineCanal4, False, False)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
        ' Names are assigned here for series 4 to 16 and for the ambient series. Series 1 to 3
        ' keep whatever name they already had.
        NlineCanal4.Name = "Canal 4"

        'NlineCanal5
        MostrarMarcador_Valor(NlineCanal5, False, False)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"

        'NlineCanal6
        MostrarMarcador_Valor(NlineCanal6, False, False)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"

        'NlineCanal7
        MostrarMarcador_Valor(NlineCanal7, False, False)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"

        'NlineCanal8
        MostrarMarcador_Valor(NlineCanal8, False, False)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"

        'NlineCanal9
        MostrarMarcador_Valor(NlineCanal9, False, False)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"

        'NlineCanal10
        MostrarMarcador_Valor(NlineCanal10, False, False)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"

        'NlineCanal11
        MostrarMarcador_Valor(NlineCanal11, False, False)
        NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal11.Name = "Canal 11"

        'NlineCanal12
        MostrarMarcador_Valor(NlineCanal12, False, False)
        NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal12.Name = "Canal 12"

        'NlineCanal13
        MostrarMarcador_Valor(NlineCanal13, False, False)
        NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal13.Name = "Canal 13"

        'NlineCanal14
        MostrarMarcador_Valor(NlineCanal14, False, False)
        NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal14.Name = "Canal 14"

        'NlineCanal15
        MostrarMarcador_Valor(NlineCanal15, False, False)
        NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal15.Name = "Canal 15"

        'NlineCanal16
        MostrarMarcador_Valor(NlineCanal16, False, False)
        NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal16.Name = "Canal 16"

        'NlineTempAmb
        MostrarMarcador_Valor(NlineTempAmb, False, False)
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        ' UpdateAxis receives the same table the series were filled from, so it works on exactly
        ' the rows being shown.
        Call UpdateAxis(mmDataTable)

        Call ShowSeriesChart()

        ' ShowScale runs after the DisplayOnAxis calls above, so the checkbox state has the final
        ' say over which axis series 2 to 17 use.
        Call ShowScale(chkShowScale.Checked)

        ' Redraw the chart
        Me.chartControl.Refresh()


        ' Destruir objetos da Memoria
        dbConnection.Dispose()
        ' The ADO.NET objects are disposed after the chart has been filled and redrawn.
        dbCommand.Dispose()
        dbDataAdapter.Dispose()
        mmDataTable.Dispose()

    End Sub

    ''' <summary>
    ''' Shows or hides the 16 extra axes for series 2 to 17 together. When the axes are shown, those
    ''' series leave the primary Y axis, and series 1 alone keeps it.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        '1 a 16 sao os CANAIS mais o Canal 17 - Temp/Amb

        m_AxDarkBlue_C2.Visible = pblnShow
        ' Each axis name ends with the series it pairs with, C2 to C16 and TEMP for ambient
        ' temperature.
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


        ' Atualizando eixo das series canais_2/17
        If pblnShow Then
            '' pode acontecer p.e. : 1 Canal c/ valor ***MUITO*** diferente dos demais, então n adianta mostrar series
            ''   poderia aparecer só 1 linha no gráfico

            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            ' When every series shares one Y range, a single channel far from the others can
            ' flatten the rest. Detaching them here lets each series use its own axis.
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, False)

        Else
            ' With the scales hidden, all series return to the shared primary Y axis, which is the
            ' same state SubUpdateWUC711Chart sets before calling this.
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)

        End If

    End Sub

#Region " Variaveis FormWUC711Chart"

#End Region

End Class 'frmWUC711_Chart
