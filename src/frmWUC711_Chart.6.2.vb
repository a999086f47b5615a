' Appends one timestamped sample row to the trend history database and redraws the chart from that
' database. FunblnUpdateChartWUC711 reads the last row of WUC711_grafico to work out the next
' counters. It writes 16 channel readings plus ambient temperature, taken from the Trab.mdb Modbus
' table or zeroed on a read error, and then either just refreshes the chart or calls
' SubUpdateWUC711Chart to reload every series for the current Sequencia block. Both database
' accesses use gstructDadosTrend.strPathFileHistoricoTrend, which the close handler clears.
' Finally it arms frmMain.tmrFormShow for the first pending form-show flag.
Imports System.Data.OleDb


Partial Public Class frmWUC711_Chart
   Inherits System.Windows.Forms.Form

#Region " Declarações e Delegates "

   'Chart's

   'Arrays of Object's

#End Region

#Region " Propriedades Públicas "

#End Region

#Region " Métodos Públicos "
   ''' <summary>
   ''' Returns True after the row is saved and the chart updated; any runtime error jumps to
   ''' ErrorUpdateChartWmd810, where the result is never assigned and so stays False. When
   ''' pblnErrorLeitura is True every channel and TempAmbiente is stored as 0 and the text boxes are
   ''' left as they were.
   ''' </summary>
   Public Function FunblnUpdateChartWUC711(ByVal pblnErrorLeitura As Boolean) As Boolean

      Dim strSQL As String = ""
      Dim structTitle As String = String.Empty
      Dim sngPGU710 As Single = 0
      Dim mydb As DAO.Database
      Dim myrs As DAO.Recordset
      On Error GoTo ErrorUpdateChartWmd810

      Dim i As Integer = 0
      Dim lngIndexTotal As Integer = 0
      Dim lngIndex As Integer = 0
      Dim lngSequencia As Integer = 0

      ' Opened through DAO as a dynaset so the same recordset can both locate the last row and
      ' take AddNew/Update.
      mydb = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
      ' Ascending IndexTotal order makes MoveLast land on the row with the highest IndexTotal,
      ' which supplies the counters to continue from.
      strSQL = "SELECT * FROM WUC711_grafico ORDER BY IndexTotal ASC;"
      myrs = mydb.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

      ' An empty table starts all three counters at 1; otherwise Index and IndexTotal advance by
      ' one and Sequencia is carried over.
      If myrs.EOF = False Then
         myrs.MoveLast()

         lngIndexTotal = myrs.Fields("IndexTotal").Value
         lngIndex = myrs.Fields("Index").Value
         lngSequencia = myrs.Fields("Sequencia").Value
         lngIndex += 1
         lngIndexTotal += 1
      Else
         lngIndexTotal = 1
         lngIndex = 1
         lngSequencia = 1
      End If
      ' Rollover keeps Index in 1..19999, so each Sequencia block holds 19999 rows. For example,
      ' last row Sequencia 2, Index 19999, IndexTotal 39998 gives Index 20000, which becomes
      ' Sequencia 3, Index 1, IndexTotal 39999; IndexTotal is never reset.
      If lngIndex = 20000 Then
         lngSequencia += 1
         lngIndex = 1
      End If

      ' The new row is built field by field and is only written when Update is called after the
      ' loop; Varredura and Tipo_Grafico are set to 1 on every row.
      myrs.AddNew()
      myrs.Fields("Sequencia").Value = lngSequencia
      myrs.Fields("Index").Value = lngIndex
      myrs.Fields("Varredura").Value = 1
      myrs.Fields("Tipo_Grafico").Value = 1
      myrs.Fields("IndexTotal").Value = lngIndexTotal

      ' Indexes 1 to 16 map to the Canal_1..Canal_16 fields, and index 17 maps to TempAmbiente;
      ' the form's check box and text box arrays are indexed the same way.
      For i = 1 To 17
         'If the pgu410's pgr700's pgu710's (devices that has mea data) are not connected we will fill the chart with 0
         If pblnErrorLeitura = True Then
            ' For index 17 the GoTo skips the Canal_ write below, so no Canal_17 field is ever
            ' touched.
            If i = 17 Then myrs.Fields("TempAmbiente").Value = 0 : GoTo ProxCanal
            myrs.Fields("Canal_" & i).Value = 0

         Else 'pblnErrorLeitura = false
            'read the instantaneous
            'Pgu410
            If i <> 17 Then
               ' The mnemonic is built from the loop index, e.g. i = 5 queries Mnemonico 'EAI5'.
               strSQL = String.Format("SELECT * FROM [WUC711_Modbus] WHERE Mnemonico = 'EAI{0}' ;", i)
               sngPGU710 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
               myrs.Fields("Canal_" & i).Value = sngPGU710
               ' The reading is always stored in the row; the text box only shows it while the
               ' matching check box is ticked, and is blanked otherwise.
               If fArrayOfCheckBox(i).Checked Then fArrayOfTextBox(i).Text = sngPGU710 Else fArrayOfTextBox(i).Text = String.Empty
            Else

               'Add TAMB
               strSQL = "SELECT * FROM [WUC711_Modbus] WHERE Mnemonico = 'TAMB' ;"
               ' Ambient temperature is fetched the same way as the channels, under the fixed
               ' mnemonic TAMB, and goes to TempAmbiente.
               sngPGU710 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
               myrs.Fields("TempAmbiente").Value = sngPGU710
               If fArrayOfCheckBox(i).Checked Then fArrayOfTextBox(i).Text = sngPGU710 Else fArrayOfTextBox(i).Text = String.Empty

            End If
         End If
ProxCanal:
      Next

      myrs.Fields("Date_Time").Value = DateTime.Now
      myrs.Fields("date_Time_Text").Value = DateTime.Now.ToString()

      Dim intIDEquipment As Integer = 0
      Dim strNomeEquipment As String = ""
      ' The helper fills both variables through its arguments, but only the ID is written to the
      ' row, as Tipo_Equip.
      Call Sub_GetIDandNomeEqui(intIDEquipment, strNomeEquipment)
      myrs.Fields("Tipo_Equip").Value = intIDEquipment
      ' The row must be committed and the DAO objects closed before SubUpdateWUC711Chart reopens
      ' the same file through OLE DB, so the reload includes the new sample.
      myrs.Update()

      myrs.Close()
      mydb.Close()

      ' When the combo box is at index 3 the series are not reloaded; the X-axis scroll bar is
      ' shown and the chart is only repainted. Otherwise the whole current Sequencia block is
      ' reloaded and the scroll bar hidden.
      If InteractivityToolComboBox.SelectedIndex = 3 Then
         m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True
         chartControl.Refresh()
      Else
         Call SubUpdateWUC711Chart(lngSequencia)
         m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = False
      End If

      ' Only the first flag that is True, tested in this order, is cleared and turns the timer on
      ' with its own interval (1 to 8, then 10, 11, 12, 17); any other flags that are set wait for
      ' later calls.
      If gblnShowFormGrafico = True Then
         gblnShowFormGrafico = False
         frmMain.tmrFormShow.Interval = 1
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowFormMonitoracao = True Then
         gblnShowFormMonitoracao = False
         frmMain.tmrFormShow.Interval = 2
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigWUI211 = True Then
         gblnShowfrmConfigWUI211 = False
         frmMain.tmrFormShow.Interval = 3
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmTestComm = True Then
         gblnShowfrmTestComm = False
         frmMain.tmrFormShow.Interval = 4
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarme = True Then
         gblnShowfrmMonitoraAlarme = False
         frmMain.tmrFormShow.Interval = 5
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmWMP511 = True Then
         gblnShowfrmWMP511 = False
         frmMain.tmrFormShow.Interval = 6
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigWUC711 = True Then
         gblnShowfrmConfigWUC711 = False
         frmMain.tmrFormShow.Interval = 7
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmWUC711_Dwl_Up = True Then
         gblnShowfrmWUC711_Dwl_Up = False
         frmMain.tmrFormShow.Interval = 8
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeWMB101 = True Then
         gblnShowfrmMonitoraAlarmeWMB101 = False
         frmMain.tmrFormShow.Interval = 10
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigWMB101 = True Then
         gblnShowfrmConfigWMB101 = False
         frmMain.tmrFormShow.Interval = 11
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigWUC401 = True Then
         gblnShowfrmConfigWUC401 = False
         frmMain.tmrFormShow.Interval = 12
         frmMain.tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigI200 = True Then
         gblnShowfrmConfigI200 = False
         frmMain.tmrFormShow.Interval = 17
         frmMain.tmrFormShow.Enabled = True


      End If

      FunblnUpdateChartWUC711 = True
      ' Leaving here keeps the success path from falling through into the error label below.
      Exit Function

' The error path ends here without further handling. The recordset and database opened above are
' closed on this path.
ErrorUpdateChartWmd810:
      ' myrs and mydb are still Nothing if the failure came before they were assigned, which
      ' SubCloseDaoObjects checks for.
      Call SubCloseDaoObjects(myrs, mydb)
   End Function

   ''' <summary>
   ''' On close, the menu and toolbar entry for the chart is reset through frmMain and the history
   ''' file path is cleared, so it must be set again before another update. An open frmHistorico is
   ''' closed as well.
   ''' </summary>
   Private Sub frmWUC711_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
      gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

      If MGE_CheckIsFormOpened("frmHistorico") = True Then
         frmHistorico.Close()
      End If

   End Sub

   ''' <summary>
   ''' Reloads all 17 line series with the rows of one Sequencia block, ordered by IndexTotal, and
   ''' then rebuilds the X-axis formatting and the axis assignments. A block with no rows leaves
   ''' every series empty.
   ''' </summary>
   Public Sub SubUpdateWUC711Chart(ByVal pintSequence As Integer)

      Dim objcn As New System.Data.OleDb.OleDbConnection
      Dim objcommand As New System.Data.OleDb.OleDbCommand
      Dim objda As New System.Data.OleDb.OleDbDataAdapter
      Dim dtImportExcel As New DataTable

      ' Uses the Jet 4.0 OLE DB provider on the same .mdb file that FunblnUpdateChartWUC711 writes
      ' through DAO.
      objcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
      objcommand.Connection = objcn
      objcommand.CommandText = ("Select * From WUC711_Grafico WHERE Sequencia = ? ORDER BY IndexTotal ASC ;")
      ' OLE DB binds the ? placeholder by position, not by name, so this single parameter fills
      ' the one placeholder in the WHERE clause.
      objcommand.Parameters.AddWithValue("@Sequencia", pintSequence)
      objda.SelectCommand = objcommand
      ' Fill opens and closes the connection itself, so no explicit Open is needed.
      objda.Fill(dtImportExcel)


      'Update the Canal_1
      NlineCanal1.Values.Clear()
      ' Each series is cleared before filling so it holds only this block. Values and XValues come
      ' from the same table in the same row order, so the Nth value pairs with the Nth Date_Time.
      NlineCanal1.Values.FillFromDataTable(dtImportExcel, "Canal_1")
      NlineCanal1.XValues.Clear()
      NlineCanal1.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal2.Values.Clear()
      NlineCanal2.Values.FillFromDataTable(dtImportExcel, "Canal_2")
      NlineCanal2.XValues.Clear()
      NlineCanal2.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal3.Values.Clear()
      NlineCanal3.Values.FillFromDataTable(dtImportExcel, "Canal_3")
      NlineCanal3.XValues.Clear()
      NlineCanal3.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal4.Values.Clear()
      NlineCanal4.Values.FillFromDataTable(dtImportExcel, "Canal_4")
      NlineCanal4.XValues.Clear()
      NlineCanal4.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal5.Values.Clear()
      NlineCanal5.Values.FillFromDataTable(dtImportExcel, "Canal_5")
      NlineCanal5.XValues.Clear()
      NlineCanal5.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal6.Values.Clear()
      NlineCanal6.Values.FillFromDataTable(dtImportExcel, "Canal_6")
      NlineCanal6.XValues.Clear()
      NlineCanal6.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal7.Values.Clear()
      NlineCanal7.Values.FillFromDataTable(dtImportExcel, "Canal_7")
      NlineCanal7.XValues.Clear()
      NlineCanal7.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal8.Values.Clear()
      NlineCanal8.Values.FillFromDataTable(dtImportExcel, "Canal_8")
      NlineCanal8.XValues.Clear()
      NlineCanal8.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal9.Values.Clear()
      NlineCanal9.Values.FillFromDataTable(dtImportExcel, "Canal_9")
      NlineCanal9.XValues.Clear()
      NlineCanal9.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal10.Values.Clear()
      NlineCanal10.Values.FillFromDataTable(dtImportExcel, "Canal_10")
      NlineCanal10.XValues.Clear()
      NlineCanal10.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal11.Values.Clear()
      NlineCanal11.Values.FillFromDataTable(dtImportExcel, "Canal_11")
      NlineCanal11.XValues.Clear()
      NlineCanal11.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal12.Values.Clear()
      NlineCanal12.Values.FillFromDataTable(dtImportExcel, "Canal_12")
      NlineCanal12.XValues.Clear()
      NlineCanal12.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal13.Values.Clear()
      NlineCanal13.Values.FillFromDataTable(dtImportExcel, "Canal_13")
      NlineCanal13.XValues.Clear()
      NlineCanal13.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal14.Values.Clear()
      NlineCanal14.Values.FillFromDataTable(dtImportExcel, "Canal_14")
      NlineCanal14.XValues.Clear()
      NlineCanal14.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal15.Values.Clear()
      NlineCanal15.Values.FillFromDataTable(dtImportExcel, "Canal_15")
      NlineCanal15.XValues.Clear()
      NlineCanal15.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineCanal16.Values.Clear()
      NlineCanal16.Values.FillFromDataTable(dtImportExcel, "Canal_16")
      NlineCanal16.XValues.Clear()
      NlineCanal16.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      NlineTempAmb.Values.Clear()
      NlineTempAmb.Values.FillFromDataTable(dtImportExcel, "TempAmbiente")
      NlineTempAmb.XValues.Clear()
      NlineTempAmb.XValues.FillFromDataTable(dtImportExcel, "Date_Time")

      Call AjusteScalaEixos()

      ' A new configurator replaces the X-axis configurator on every reload, giving fixed dd/MM/yy
      ' HH:mm:ss labels in bold 8-point Arial, rotated 45 degrees.
      Dim dateConfigurator As New Nevron.Chart.NDateTimeScaleConfigurator
      dateConfigurator.EnableUnitSensitiveFormatting = False
      dateConfigurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
      With dateConfigurator
         .LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
         .LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)
      End With

      m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = dateConfigurator

      ' Every series is first attached to PrimaryY; ShowScale below detaches series 2 to 16 and
      ' the temperature series again when the scale check box is ticked. Series 1 to 3 keep
      ' whatever names they already had.
      MostrarMarcador_Valor(NlineCanal1, False, False)
      NlineCanal1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

      MostrarMarcador_Valor(NlineCanal2, False, False)
      NlineCanal2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

      MostrarMarcador_Valor(NlineCanal3, False, False)
      NlineCanal3.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

      MostrarMarcador_Valor(NlineCanal4, False, False)
      NlineCanal4.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal4.Name = "Canal 4"

      MostrarMarcador_Valor(NlineCanal5, False, False)
      NlineCanal5.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal5.Name = "Canal 5"

      MostrarMarcador_Valor(NlineCanal6, False, False)
      NlineCanal6.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal6.Name = "Canal 6"

      MostrarMarcador_Valor(NlineCanal7, False, False)
      NlineCanal7.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal7.Name = "Canal 7"

      MostrarMarcador_Valor(NlineCanal8, False, False)
      NlineCanal8.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal8.Name = "Canal 8"

      MostrarMarcador_Valor(NlineCanal9, False, False)
      NlineCanal9.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal9.Name = "Canal 9"

      MostrarMarcador_Valor(NlineCanal10, False, False)
      NlineCanal10.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal10.Name = "Canal 10"

      MostrarMarcador_Valor(NlineCanal11, False, False)
      NlineCanal11.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal11.Name = "Canal 11"

      MostrarMarcador_Valor(NlineCanal12, False, False)
      NlineCanal12.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal12.Name = "Canal 12"

      MostrarMarcador_Valor(NlineCanal13, False, False)
      NlineCanal13.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal13.Name = "Canal 13"

      MostrarMarcador_Valor(NlineCanal14, False, False)
      NlineCanal14.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal14.Name = "Canal 14"

      MostrarMarcador_Valor(NlineCanal15, False, False)
      NlineCanal15.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal15.Name = "Canal 15"

      MostrarMarcador_Valor(NlineCanal16, False, False)
      NlineCanal16.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineCanal16.Name = "Canal 16"

      MostrarMarcador_Valor(NlineTempAmb, False, False)
      NlineTempAmb.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      NlineTempAmb.Name = "Temp Amb"

      ' After the data is loaded the axes, the series visibility and the scale mode are applied in
      ' this order, and only then is the control repainted.
      Call UpdateAxis(dtImportExcel)
      Call ShowSeriesChart()
      Call ShowScale(chkShowScale.Checked)

      chartControl.Refresh()

      ' The ADO.NET objects and the DataTable are released at the end; the series were filled
      ' above and no longer need the table.
      objcn.Dispose()
      objcommand.Dispose()
      objda.Dispose()
      dtImportExcel.Dispose()

   End Sub

   ''' <summary>
   ''' Shows or hides the 16 extra axes, one each for channels 2 to 16 plus the temperature axis,
   ''' and moves the same series on or off PrimaryY to match. With the scales shown, PrimaryY
   ''' carries only NlineCanal1; with them hidden, all 17 series share PrimaryY.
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


      'Only show the principal scale
      If pblnShow = True Then
         NlineCanal2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal3.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal4.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal5.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal6.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal7.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal8.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal9.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal10.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal11.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal12.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal13.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal14.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal15.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineCanal16.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
         NlineTempAmb.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
      Else
         NlineCanal2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal3.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal4.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal5.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal6.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal7.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal8.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal9.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal10.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal11.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal12.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal13.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal14.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal15.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineCanal16.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
         NlineTempAmb.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
      End If
   End Sub

#End Region

#Region " Métodos Privados "

   ''' <summary>
   ''' Used from the error handler: On Error Resume Next keeps a failing Close from raising another
   ''' error there, and the Nothing checks cover objects that were never opened.
   ''' </summary>
   Private Sub SubCloseDaoObjects(ByVal prs As DAO.Recordset, ByVal pdb As DAO.Database)
      On Error Resume Next
      If prs IsNot Nothing Then prs.Close()
      If pdb IsNot Nothing Then pdb.Close()
   End Sub

#End Region


End Class
