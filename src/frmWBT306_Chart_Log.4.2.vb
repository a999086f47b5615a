' Appends one reading of the WBT306 equipment to that equipment's log table and redraws a Nevron
' line chart from the log. FunblnUpdateChartWBT306 opens the trend history file with DAO and
' numbers the new row from the last stored one. It fills the measurement fields with zeros after a
' read error, or otherwise with values looked up in the Modbus table of Trab.mdb, and saves the
' row. It then either only repaints the chart or calls SubUpdateWBT306Chart, which reloads the
' whole log through OleDb from gstrFilePathLOG and binds each column to a series with its own
' axis. Last, it passes at most one pending form-show request to frmMain's timer, and ShowScale
' switches between separate axes and a shared primary Y axis.
Imports System.Math
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron.Chart.WinForm

Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the row is saved and every later step finishes. Any exception caught
    ''' below leaves the default False. pblnErrorLeitura selects between writing zeros and reading
    ''' live values.
    ''' </summary>
    Public Function FunblnUpdateChartWBT306(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim lintSequencia As Integer = 0, lintIndex As Integer = 0, lstrMnemonico As String = ""
        Dim lsngValue As Single = 0
        Dim lrecResultset As DAO.Recordset = Nothing
        Dim ldbDataBaseFile As DAO.Database = Nothing
        Try
            Dim lintIDEquipamento As Integer = 0
            Dim lstrTagEquipamento As String = ""
            ' The tag returned here names every table used below. For a tag T, the row goes to
            ' T_Log and the values are read from [T_Modbus].
            Call Sub_GetIDandNomeEqui(lintIDEquipamento, lstrTagEquipamento)
            Dim lintIndexTotal As Integer = 0
            ldbDataBaseFile = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            lstrMnemonico = "SELECT * FROM " & lstrTagEquipamento & "_Log ORDER BY [Sequencia] ASC, [Index] ASC;"
            ' A dynaset is opened so that AddNew and Update can write through the same recordset
            ' that supplied the last row.
            lrecResultset = ldbDataBaseFile.OpenRecordset(lstrMnemonico, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' An empty log table starts numbering at Sequencia 1, Index 1, IndexTotal 1. Otherwise
            ' the new row continues from the row with the highest Sequencia and Index.
            If lrecResultset.EOF = False Then
                lrecResultset.MoveLast()
                lintIndexTotal = lrecResultset.Fields("IndexTotal").Value
                lintIndex = lrecResultset.Fields("Index").Value
                lintSequencia = lrecResultset.Fields("Sequencia").Value
                lintIndex = lintIndex + 1
                ' IndexTotal continues from the stored IndexTotal, so it keeps growing across the
                ' wrap while Index drops to 1.
                lintIndexTotal = lintIndexTotal + 1
            Else
                lintIndexTotal = 1
                lintIndex = 1
                lintSequencia = 1
            End If

            ' Index wraps before 32768, so it stays within 1..32767 while Sequencia counts the
            ' wraps. For example, a last row of Sequencia 2, Index 32767 gives Index 32768 here,
            ' and the new row becomes Sequencia 3, Index 1.
            If lintIndex = 32768 Then
                lintSequencia = lintSequencia + 1
                lintIndex = 1
            End If

            lrecResultset.AddNew()

            lrecResultset.Fields("Sequencia").Value = lintSequencia
            lrecResultset.Fields("Index").Value = lintIndex
            lrecResultset.Fields("Varredura").Value = 1
            lrecResultset.Fields("Tipo_Log").Value = 1

            lrecResultset.Fields("IndexTotal").Value = lintIndexTotal

            'Se teve algum erro na leitura do equipamento.
            If pblnErrorLeitura = True Then

                ' On a read error the row is still written, with every measurement field at zero,
                ' so the log keeps one row per call and the chart plots these points at zero.
                lrecResultset.Fields("XS").Value = 0
                lrecResultset.Fields("BrixMel").Value = 0
                lrecResultset.Fields("BrixMassa").Value = 0
                lrecResultset.Fields("Pol").Value = 0
                lrecResultset.Fields("Pureza").Value = 0
                lrecResultset.Fields("TempHaste").Value = 0
                lrecResultset.Fields("RS").Value = 0
                lrecResultset.Fields("TempInterna").Value = 0

            Else
                Dim lstrCampo As String = ""
                ' Each pass maps the loop number to a mnemonic that is also the log column name.
                ' It queries the Modbus row with that Mnemonico, stores the value in the matching
                ' column and shows it in the matching text box.
                For iIndex As Byte = 1 To 7
                    Select Case iIndex
                        Case 1 : lstrCampo = "XS"
                        Case 2 : lstrCampo = "BrixMel"
                        Case 3 : lstrCampo = "BrixMassa"
                        Case 4 : lstrCampo = "Pol"
                        Case 5 : lstrCampo = "Pureza"
                        Case 6 : lstrCampo = "RS"
                    End Select
                    lstrMnemonico = "SELECT * FROM [" & lstrTagEquipamento & "_Modbus] WHERE Mnemonico = '" & lstrCampo & "' ;"
                    ' The lookup runs against Trab.mdb under gstrAppPathDB, not against the
                    ' history file that holds the recordset being filled.
                    lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrMnemonico, "Mnemonico")
                    lrecResultset.Fields(lstrCampo).Value = lsngValue
                    Select Case iIndex
                        Case 1 : txtCanalXS.Text = lsngValue
                        Case 2 : txtBrixMel.Text = lsngValue
                        Case 3 : txtBrixMassa.Text = lsngValue
                        Case 4 : txtPol.Text = lsngValue
                        Case 5 : txtPureza.Text = lsngValue
                        Case 6 : txtCanalRS.Text = lsngValue
                    End Select
                Next
                ' The internal temperature is handled outside the loop because its mnemonic TEMPI
                ' differs from its log column TempInterna and its text box txtTAMB.
                lstrMnemonico = "SELECT * FROM [" & lstrTagEquipamento & "_Modbus] WHERE Mnemonico = 'TEMPI' ;"
                lsngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrMnemonico, "Mnemonico")
                lrecResultset.Fields("TempInterna").Value = lsngValue
                txtTAMB.Text = lsngValue

            End If
            'Complementando as bases, lendo os valores das Variavies de Sistema.

            lrecResultset.Fields("Date_Time").Value = Date.Now
            ' The text copy uses the current culture's date format. The two Date.Now calls read
            ' the clock separately.
            lrecResultset.Fields("date_Time_Text").Value = Date.Now.ToString
            ' Tipo_Equip records which equipment ID produced the row, using the ID from the same
            ' lookup that named the table.
            lrecResultset.Fields("Tipo_Equip").Value = lintIDEquipamento

            ' Nothing reaches the log until Update runs. An exception before this point leaves no
            ' row, skips the chart refresh and the pending-screen dispatch, and is swallowed by
            ' the Catch, which only closes the log.
            lrecResultset.Update()
            ' Recordset and database are closed and cleared here, so the Catch below closes
            ' nothing if a later step fails.
            lrecResultset.Close()
            lrecResultset = Nothing

            ldbDataBaseFile.Close()
            ldbDataBaseFile = Nothing

            ' With selector entry 3 the series are not reloaded; the control only shows the X
            ' scrollbar and repaints. The row just saved is therefore not added to the series by
            ' this call.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                chartControl.Refresh()

            Else
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                SubUpdateWBT306Chart()
            End If


            ' Only the first flag set in this order is served per call; it is cleared and its
            ' number becomes the timer interval, and the rest wait for later calls. For example,
            ' with gblnShowFormGrafico and gblnShowfrmTestComm both set, this call sets interval 1
            ' and a later call sets 4.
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
            ' Reached even when SubUpdateWBT306Chart failed, because that method catches its own
            ' exceptions.
            FunblnUpdateChartWBT306 = True
        Catch
            ' Closes whichever DAO object was opened before the failure, and the function then
            ' returns False.
            If lrecResultset IsNot Nothing Then lrecResultset.Close()
            If ldbDataBaseFile IsNot Nothing Then ldbDataBaseFile.Close()
        End Try
    End Function

    Private Sub frmWBT306_Chart_Log_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Rebuilds every series from the full log on each call, so chart cost grows with the number of
    ''' stored rows. Rows are read in Index order, and points are placed on the X axis by their
    ''' Date_Time.
    ''' </summary>
    Public Sub SubUpdateWBT306Chart()
        Try
            Dim lintIDEquipamento As Integer = 0
            Dim lstrTagEquipamento As String = ""
            Call Sub_GetIDandNomeEqui(lintIDEquipamento, lstrTagEquipamento)

            Dim lconexao As New System.Data.OleDb.OleDbConnection
            Dim lcomando As New System.Data.OleDb.OleDbCommand
            Dim ldadapter As New System.Data.OleDb.OleDbDataAdapter
            Dim BDTemp As System.Data.DataTable                                 'Busca de dados da Base de Dados

            ' Jet 4.0 OLE DB reads the log file at gstrFilePathLOG. The connection is never opened
            ' explicitly because DataAdapter.Fill opens and closes it.
            lconexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source =  " & gstrFilePathLOG
            lcomando.Connection = lconexao                                      'Faz uma conexão entre as variáveis comando e o conexão

            lcomando.CommandText = "Select * FROM " & lstrTagEquipamento & "_Log ORDER BY [Index] ASC ;"

            ldadapter.SelectCommand = lcomando                                  'Faz uma conexão entre as variáveis ldadapter e o SQL comando (Primeiro lcomando recebe o comando, depois dá um select com o ldadapter)

            BDTemp = New System.Data.DataTable
            ldadapter.Fill(BDTemp)

            'Geração dos dados para o gráfico
            With NlineCanalXS.Values
                ' Each series is cleared before it is filled, so repeated refreshes replace points
                ' instead of appending them. Values, XValues and labels all come from the same
                ' DataTable, so the nth value pairs with the nth date and TAG.
                .Clear()
                .FillFromDataTable(BDTemp, "XS")
            End With
            With NlineCanalXS.XValues
                .Clear()
                .FillFromDataTable(BDTemp, "Date_Time")
            End With
            NlineCanalXS.Labels.FillFromDataTable(BDTemp, "TAG")

            ' Series names do not match their data: NlineCanalXSLin plots BrixMel, NlineRSLin
            ' BrixMassa, NlineMETA Pol, NlineCanalCorrente Pureza, NlineCanalRS RS and NlineTAMB
            ' TempInterna.
            With NlineCanalXSLin
                .Values.Clear()
                .Values.FillFromDataTable(BDTemp, "BrixMel")
                .XValues.Clear()
                .XValues.FillFromDataTable(BDTemp, "Date_Time")
            End With
            NlineCanalXSLin.Labels.FillFromDataTable(BDTemp, "TAG")

            With NlineRSLin
                .Values.Clear()
                .Values.FillFromDataTable(BDTemp, "BrixMassa")
                .XValues.Clear()
                .XValues.FillFromDataTable(BDTemp, "Date_Time")
            End With
            NlineRSLin.Labels.FillFromDataTable(BDTemp, "TAG")

            With NlineMETA
                .Values.Clear()
                .Values.FillFromDataTable(BDTemp, "Pol")
                .XValues.Clear()
                .XValues.FillFromDataTable(BDTemp, "Date_Time")
            End With
            NlineMETA.Labels.FillFromDataTable(BDTemp, "TAG")

            With NlineCanalCorrente
                .Values.Clear()
                .Values.FillFromDataTable(BDTemp, "Pureza")
                .XValues.Clear()
                .XValues.FillFromDataTable(BDTemp, "Date_Time")
            End With
            NlineCanalCorrente.Labels.FillFromDataTable(BDTemp, "TAG")

            With NlineCanalRS
                .Values.Clear()
                .Values.FillFromDataTable(BDTemp, "RS")
                .XValues.Clear()
                .XValues.FillFromDataTable(BDTemp, "Date_Time")
            End With
            NlineCanalRS.Labels.FillFromDataTable(BDTemp, "TAG")

            With NlineTAMB
                .Values.Clear()
                .Values.FillFromDataTable(BDTemp, "TempInterna")
                .XValues.Clear()
                .XValues.FillFromDataTable(BDTemp, "Date_Time")
            End With
            NlineTAMB.Labels.FillFromDataTable(BDTemp, "TAG")

            AjusteScalaEixos()
            'ajusta a Escala do Eixo X para DateTime
            Dim labelDateFormatXX As New Nevron.Chart.NDateTimeScaleConfigurator

            ' Unit-sensitive formatting is off, so every X label uses the fixed day/month/year and
            ' time pattern whatever the zoom. Tick rounding is off, so the axis is not widened to
            ' the next tick past the first and last samples.
            labelDateFormatXX.EnableUnitSensitiveFormatting = False
            labelDateFormatXX.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With labelDateFormatXX
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45) 'Angulo da Legenda dos Marcador na Escala Horizontal em Graus
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0F, FontStyle.Bold)
                .RoundToTickMax = False
                .RoundToTickMin = False
            End With


            ' A new configurator replaces the previous one on every refresh.
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = labelDateFormatXX

            ' XS is plotted on the primary Y axis and Brix Mel on the secondary one. Each
            ' remaining series gets its own custom axis (blue, violet, brown, orange or turquoise)
            ' so that columns with different ranges keep their own scales.
            MostrarMarcador_Valor(NlineCanalXS, True, True)
            NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)
            ' Some names come from the string table at a fixed number offset by gintLanguage, so
            ' they follow the selected language; the others are literal text.
            NlineCanalXS.Name = GetStrings(584 + gintLanguage)
            ' "#0.##" shows up to two decimals and drops trailing zeros. For example, 3 shows as
            ' "3", 7.5 as "7.5" and 0.25 as "0.25".
            NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineCanalXSLin, True, True)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, True)
            NlineCanalXSLin.Name = "Brix Mel"
            NlineCanalXSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineRSLin, True, True)
            NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)
            NlineRSLin.Name = "Brix Massa"
            NlineRSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineMETA, True, True)
            NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
            NlineMETA.Name = GetStrings(588 + gintLanguage)
            NlineMETA.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineCanalCorrente, True, True)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
            NlineCanalCorrente.Name = GetStrings(25 + gintLanguage)
            NlineCanalCorrente.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineCanalRS, True, True)
            NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
            NlineCanalRS.Name = GetStrings(585 + gintLanguage)
            NlineCanalRS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineTAMB, True, True)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"
            NlineTAMB.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            ' ShowScale must run after the axis assignments above, because it sets the primary Y
            ' flag again for six series. With the checkbox cleared it overrides the False values
            ' set here.
            UpdateAxis(BDTemp)
            ShowSeriesChart()
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()

            lconexao.Dispose()
            lcomando.Dispose()
            ldadapter.Dispose()
            BDTemp.Dispose()

        Catch ex As Exception
            ' Any failure while loading or configuring shows only a generic message, and the
            ' caller goes on as if the refresh had succeeded.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' The six extra axes are shown or hidden together. When they are hidden, every series except
    ''' NlineCanalXS is also drawn against the primary Y axis, so each still has a visible scale,
    ''' shared with XS. NlineCanalXS is not touched because it is always on the primary axis.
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
            ' Same generic message as the chart refresh; the exception itself is not shown.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
