' Appends one measurement row to an equipment's log table, then redraws a Nevron chart of that
' log. FunblnUpdateChartWBT306 opens the DAO database at
' gstructDadosTrend.strPathFileHistoricoTrend and continues the Sequencia/Index/IndexTotal
' counters from the newest row. It fills the row with zeros on a read error, or else with values
' read from the equipment's _Modbus table in Trab.mdb, echoing them to the form's text boxes. It
' then either shows the X scroll bar or calls SubUpdateWBT306Chart, and arms frmMain.tmrFormShow
' for one pending form request. SubUpdateWBT306Chart reloads the whole log from gstrFilePathLOG
' through OLE DB, rebinds seven line series and assigns their axes. ShowScale toggles the extra
' axes.
Imports Nevron.Dom
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports System.Data.OleDb

Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

#Region "Private variables"

#End Region

#Region "Series region"
#End Region

#Region "Calibration Function"
    ''' <summary>
    ''' Returns True once the row is stored and the chart step and timer step have run. When
    ''' pblnErrorLeitura is True, no Modbus values are read and zeros are logged instead.
    ''' </summary>
    Public Function FunblnUpdateChartWBT306(ByVal pblnErrorLeitura As Boolean) As Boolean
        On Error GoTo Err_Handler
        Dim pintIndexSequencia As Integer
        Dim pintSequencia As Integer
        Dim pintIDEqui As Integer
        Dim pstrNomeEquiSOE As String
        Dim pstrSql As String = ""
        Dim pfloatValue As Single = 0.0
        Dim pintIndexTotal As Integer = 0

        ' The equipment name returned here prefixes both the "_Log" and "_Modbus" table names
        ' below, and the ID is stored in Tipo_Equip.
        Call Sub_GetIDandNomeEqui(pintIDEqui, pstrNomeEquiSOE)

        Dim pobjDBAnalise As DAO.Database
        Dim pobjrdoLog As DAO.Recordset
        'Select e grava banco de dados - Dados de Historico Monitoracao Garravel 
        pobjDBAnalise = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' The table name is built by string concatenation, so the equipment name must match an
        ' existing table prefix. Sorting by Sequencia and then Index puts the newest row last for
        ' MoveLast.
        pstrSql = "SELECT * FROM " & pstrNomeEquiSOE & "_Log ORDER BY [Sequencia] ASC, [Index] ASC;"
        pobjrdoLog = pobjDBAnalise.OpenRecordset(pstrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' The new row continues from the last row in Sequencia and Index order. On an empty log
        ' table the first row gets Index 1, Sequencia 1 and IndexTotal 1.
        If pobjrdoLog.EOF = False Then
            pobjrdoLog.MoveLast()
            pintIndexTotal = pobjrdoLog.Fields("IndexTotal").Value
            pintIndexSequencia = pobjrdoLog.Fields("Index").Value
            pintSequencia = pobjrdoLog.Fields("Sequencia").Value
            pintIndexSequencia = pintIndexSequencia + 1
            pintIndexTotal = pintIndexTotal + 1
        Else
            pintIndexTotal = 1
            pintIndexSequencia = 1
            pintSequencia = 1
        End If

        ' Index never goes past 32767. Example: if the last row has Sequencia 2 and Index 32767,
        ' the next row gets Sequencia 3 and Index 1, while IndexTotal keeps counting.
        If pintIndexSequencia = 32768 Then
            pintSequencia = pintSequencia + 1
            pintIndexSequencia = 1
        End If

        ' AddNew starts an unsaved record. None of the assignments below is stored until Update
        ' runs.
        pobjrdoLog.AddNew()
        pobjrdoLog.Fields("Sequencia").Value = pintSequencia
        pobjrdoLog.Fields("Index").Value = pintIndexSequencia
        ' Varredura and Tipo_Log are written as 1 for every row this function adds.
        pobjrdoLog.Fields("Varredura").Value = 1
        pobjrdoLog.Fields("Tipo_Log").Value = 1
        pobjrdoLog.Fields("IndexTotal").Value = pintIndexTotal
        ' On a read error all eight measurement columns get 0, including TempHaste, and the text
        ' boxes keep their previous values.
        If pblnErrorLeitura = True Then
            pobjrdoLog.Fields("XS").Value = 0
            pobjrdoLog.Fields("BrixMel").Value = 0
            pobjrdoLog.Fields("BrixMassa").Value = 0
            pobjrdoLog.Fields("Pol").Value = 0
            pobjrdoLog.Fields("Pureza").Value = 0
            pobjrdoLog.Fields("TempHaste").Value = 0
            pobjrdoLog.Fields("RS").Value = 0
            pobjrdoLog.Fields("TempInterna").Value = 0
        Else
            Dim pstrMnemonico As String = ""
            ' Each mnemonic is both the Mnemonico looked up in the _Modbus table and the name of
            ' the log column that receives the value. Adding a channel therefore needs a matching
            ' column, a case here and a case in the text-box Select below.
            For i As Byte = 1 To 6
                Select Case i
                    Case Is = 1
                        pstrMnemonico = "XS"
                    Case Is = 2
                        pstrMnemonico = "BrixMel"
                    Case Is = 3
                        pstrMnemonico = "BrixMassa"
                    Case Is = 4
                        pstrMnemonico = "Pol"
                    Case Is = 5
                        pstrMnemonico = "Pureza"
                    Case Is = 6
                        pstrMnemonico = "RS"
                End Select
                pstrSql = "SELECT * FROM [" & pstrNomeEquiSOE & "_Modbus] WHERE Mnemonico = '" & pstrMnemonico & "' ;"
                ' Each channel costs one lookup in Trab.mdb, and the returned Single is stored as
                ' it comes, without scaling.
                pfloatValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSql, "Mnemonico")
                pobjrdoLog.Fields(pstrMnemonico).Value = pfloatValue
                ' Uses the same index-to-channel order as the first Select, so i must map to the
                ' same channel in both.
                Select Case i
                    Case Is = 1
                        txtCanalXS.Text = pfloatValue
                    Case Is = 2
                        txtBrixMel.Text = pfloatValue
                    Case Is = 3
                        txtBrixMassa.Text = pfloatValue
                    Case Is = 4
                        txtPol.Text = pfloatValue
                    Case Is = 5
                        txtPureza.Text = pfloatValue
                    Case Is = 6
                        txtCanalRS.Text = pfloatValue
                End Select

            Next

            ' The internal temperature is read under the mnemonic TEMPI but stored in the
            ' TempInterna column. TempHaste is not set on this path.
            pstrSql = "SELECT * FROM [" & pstrNomeEquiSOE & "_Modbus] WHERE Mnemonico = 'TEMPI' ;"
            pfloatValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSql, "Mnemonico")
            pobjrdoLog.Fields("TempInterna").Value = pfloatValue
            txtTAMB.Text = pfloatValue
        End If

        ' Date.Now is read twice, so Date_Time and its text copy can differ by a few milliseconds.
        ' The text uses the current culture's date format.
        pobjrdoLog.Fields("Date_Time").Value = Date.Now
        pobjrdoLog.Fields("date_Time_Text").Value = Date.Now.ToString
        pobjrdoLog.Fields("Tipo_Equip").Value = pintIDEqui
        ' Commits the new row before both objects are closed, so the reload in
        ' SubUpdateWBT306Chart can see it.
        pobjrdoLog.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        pobjrdoLog.Close()
        pobjDBAnalise.Close()

        ' With interactivity option 3, only the scroll bar is shown and the chart is repainted.
        ' The series are not reloaded, so the new row stays off the chart until
        ' SubUpdateWBT306Chart runs again.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            SubUpdateWBT306Chart()
        End If
        '==========================================================================================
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
        ElseIf gblnShowfrmMonitoraAlarmeWBT306 = True Then
            gblnShowfrmMonitoraAlarmeWBT306 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWBT306 = True Then
            gblnShowfrmConfigWBT306 = False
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
        ElseIf gblnShowfrmWBT306_DataLog = True Then
            gblnShowfrmWBT306_DataLog = False
            frmMain.tmrFormShow.Interval = 18
            frmMain.tmrFormShow.Enabled = True
        End If

        FunblnUpdateChartWBT306 = True
        Exit Function
' Errors are only written to the debug output, and the caller gets False.
Err_Handler:
        Debug.Print(Err.Description)
        ' GoTo -1 clears the active error so that Resume Next can take effect; any failure while
        ' closing is then ignored. The function is never assigned here, so it returns False.
        On Error GoTo -1
        On Error Resume Next
        If Not pobjrdoLog Is Nothing Then pobjrdoLog.Close()
        If Not pobjDBAnalise Is Nothing Then pobjDBAnalise.Close()
    End Function
#End Region

    Private Sub frmWBT306_Chart_Log_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Rebuilds every series from the full log table on each call, so the cost grows with the
    ''' number of logged rows.
    ''' </summary>
    Public Sub SubUpdateWBT306Chart()
        Try
            Dim pintIDEqui As Integer
            Dim pstrNomeEquiSOE As String

            Call Sub_GetIDandNomeEqui(pintIDEqui, pstrNomeEquiSOE)

            Dim pconnDB As New OleDbConnection
            Dim pcmdDB As New OleDbCommand
            Dim pdtaDB As New OleDbDataAdapter
            ' Reads the file named by gstrFilePathLOG, which is a different variable from the path
            ' FunblnUpdateChartWBT306 writes to. Fill opens and closes the connection itself.
            pconnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source =  " & gstrFilePathLOG
            pcmdDB.Connection = pconnDB
            ' Rows are ordered by Index alone, and every series takes its points in this row
            ' order.
            pcmdDB.CommandText = "Select * FROM " & pstrNomeEquiSOE & "_Log ORDER BY [Index] ASC ;"
            pdtaDB.SelectCommand = pcmdDB
            Dim pdtaTable As New DataTable
            pdtaDB.Fill(pdtaTable)

            ' Each series takes its Y values from one measurement column, its X values from
            ' Date_Time and its labels from TAG, all from the same rows, so the points line up.
            ' Series names do not match their columns: NlineCanalXSLin holds BrixMel, NlineRSLin
            ' holds BrixMassa, NlineMETA holds Pol and NlineCanalCorrente holds Pureza.
            NlineCanalXS.Values.Clear()
            NlineCanalXS.Values.FillFromDataTable(pdtaTable, "XS")
            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(pdtaTable, "Date_Time")
            NlineCanalXS.Labels.Clear()
            NlineCanalXS.Labels.FillFromDataTable(pdtaTable, "TAG")

            NlineCanalXSLin.Values.Clear()
            NlineCanalXSLin.Values.FillFromDataTable(pdtaTable, "BrixMel")
            NlineCanalXSLin.XValues.Clear()
            NlineCanalXSLin.XValues.FillFromDataTable(pdtaTable, "Date_Time")
            NlineCanalXSLin.Labels.Clear()
            NlineCanalXSLin.Labels.FillFromDataTable(pdtaTable, "TAG")

            NlineRSLin.Values.Clear()
            NlineRSLin.Values.FillFromDataTable(pdtaTable, "BrixMassa")
            NlineRSLin.XValues.Clear()
            NlineRSLin.XValues.FillFromDataTable(pdtaTable, "Date_Time")
            NlineRSLin.Labels.Clear()
            NlineRSLin.Labels.FillFromDataTable(pdtaTable, "TAG")

            NlineMETA.Values.Clear()
            NlineMETA.Values.FillFromDataTable(pdtaTable, "Pol")
            NlineMETA.XValues.Clear()
            NlineMETA.XValues.FillFromDataTable(pdtaTable, "Date_Time")
            NlineMETA.Labels.Clear()
            NlineMETA.Labels.FillFromDataTable(pdtaTable, "TAG")

            NlineCanalCorrente.Values.Clear()
            NlineCanalCorrente.Values.FillFromDataTable(pdtaTable, "Pureza")
            NlineCanalCorrente.XValues.Clear()
            NlineCanalCorrente.XValues.FillFromDataTable(pdtaTable, "Date_Time")
            NlineCanalCorrente.Labels.Clear()
            NlineCanalCorrente.Labels.FillFromDataTable(pdtaTable, "TAG")

            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(pdtaTable, "RS")
            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(pdtaTable, "Date_Time")
            NlineCanalRS.Labels.Clear()
            NlineCanalRS.Labels.FillFromDataTable(pdtaTable, "TAG")

            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(pdtaTable, "TempInterna")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(pdtaTable, "Date_Time")
            NlineTAMB.Labels.Clear()
            NlineTAMB.Labels.FillFromDataTable(pdtaTable, "TAG")

            ' Axis scaling runs before the X scale configurator is replaced below.
            AjusteScalaEixos()

            ' A new configurator is built on every refresh. Labels show date and seconds at a 45°
            ' angle, and turning off tick rounding keeps the axis from stretching out to the next
            ' whole tick.
            Dim DateTimeConfigurator As New NDateTimeScaleConfigurator
            'disable carefull unit sensitive formatting since we'll replace this part
            DateTimeConfigurator.EnableUnitSensitiveFormatting = False

            'set a custom label format specifying time with seconds
            DateTimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With DateTimeConfigurator
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)
                .RoundToTickMax = False
                .RoundToTickMin = False
            End With
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = DateTimeConfigurator


            'Monitoramento Brix Mel (XS) 
            MostrarMarcador_Valor(NlineCanalXS, True, True)
            ' XS is the only series kept on PrimaryY here. BrixMel goes to SecondaryY, and the
            ' other series go to the custom colored axes.
            NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)
            ' Localized names come from GetStrings at a base index plus gintLanguage. The Brix
            ' Mel, Brix Massa and Temp Amb names are fixed text.
            NlineCanalXS.Name = GetStrings(584 + gintLanguage)
            NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            'Monitoramento XS
            MostrarMarcador_Valor(NlineCanalXSLin, True, True)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, True)
            NlineCanalXSLin.Name = "Brix Mel"
            NlineCanalXSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            'Monitoramento Brix Massa (RS-Lin)  
            MostrarMarcador_Valor(NlineRSLin, True, True)
            NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)
            NlineRSLin.Name = "Brix Massa"
            NlineRSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            'Monitoramento META
            MostrarMarcador_Valor(NlineMETA, True, True)
            NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
            NlineMETA.Name = GetStrings(588 + gintLanguage)
            NlineMETA.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            'Monitoramento CC
            MostrarMarcador_Valor(NlineCanalCorrente, True, True)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
            NlineCanalCorrente.Name = GetStrings(25 + gintLanguage)
            NlineCanalCorrente.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            'Monitoramento RS
            MostrarMarcador_Valor(NlineCanalRS, True, True)
            NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
            NlineCanalRS.Name = GetStrings(585 + gintLanguage)
            NlineCanalRS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            'Monitoramento TAMB
            MostrarMarcador_Valor(NlineTAMB, True, True)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            ' Unlike the other series, NlineTAMB is not explicitly removed from SecondaryY.
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"
            NlineTAMB.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            ' ShowScale runs last and resets the PrimaryY links of six series from the checkbox
            ' state, overriding the PrimaryY settings made just above.
            Call UpdateAxis(pdtaTable)
            ShowSeriesChart()
            ShowScale(chkShowScale.Checked)

            chartControl.Refresh()

            pconnDB.Dispose()
            pcmdDB.Dispose()
            pdtaDB.Dispose()
            pdtaTable.Dispose()

        Catch ex As Exception
            ' Any failure while loading or configuring shows the same generic message, and the
            ' exception details are discarded.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the six custom axes. When they are hidden, the six series that use them are
    ''' also attached to PrimaryY so they still have a visible scale. NlineCanalXS stays on PrimaryY
    ''' in both cases, and m_GreenAxis is toggled although no series here is placed on it.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Try
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            m_VioletAxis.Visible = pblnShow
            m_BrownAxis.Visible = pblnShow
            m_OrangeAxis.Visible = pblnShow
            m_TurquoiseAxis.Visible = pblnShow

            If pblnShow Then
                NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)

            Else
                NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, True)

            End If

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub


End Class
