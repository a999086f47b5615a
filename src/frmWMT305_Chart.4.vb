Option Strict Off
Option Explicit On

Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore

Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

    '============================================================================================
    ''' <summary>
    ''' Update database.
    ''' </summary>
    ''' <param name="pblnErrorLeitura">True: haaviso erro de leitura. False: Ambiente de sucesso.</param>
    Public Function FunblnUpdateChartWMT305(ByVal pblnErrorLeitura As Boolean) As Boolean
        '======================================================================================
        Dim lintDataBaseIndex, lintSequence As Integer
        Dim lintIndexEquip As Integer
        Dim lstrName_Equip As String
        Dim lrDBQuery As DAO.Recordset

        Dim lstrSQL As String = ""
        Dim lfloatValor As Single
        Dim iUpdateWMT305_SequenceTrend As Integer
        Dim lintDataBaseIndexTotal As Integer

        On Error GoTo Erro

        'retorna o ID do equipamento.
        lintIndexEquip = 0
        lstrName_Equip = ""
        Sub_GetIDandNomeEqui(lintIndexEquip, lstrName_Equip)

        iUpdateWMT305_SequenceTrend = 0

        Dim db As DAO.Database
        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' The table name is the equipment name plus "_grafico", so every equipment keeps its own
        ' trend table in the same file.
        lstrSQL = "SELECT * FROM [" & lstrName_Equip & "_grafico] ORDER BY IndexTotal ASC;"

        lrDBQuery = db.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        lintDataBaseIndexTotal = 0
        ' On an empty table the first row gets IndexTotal, Index and Sequencia all set to 1.
        ' Otherwise MoveLast lands on the highest IndexTotal, because the query sorts ascending.
        If (Not lrDBQuery.EOF) Then
            lrDBQuery.MoveLast()
            lintDataBaseIndexTotal = CInt(lrDBQuery.Fields.Item("IndexTotal").Value())
            lintDataBaseIndex = CInt(lrDBQuery.Fields.Item("Index").Value())
            lintSequence = CInt(lrDBQuery.Fields.Item("Sequencia").Value())

            ' IndexTotal counts every row ever written for this equipment, while Index counts only
            ' within the current sequence.
            lintDataBaseIndex = lintDataBaseIndex + 1
            lintDataBaseIndexTotal = lintDataBaseIndexTotal + 1
        Else
            lintDataBaseIndexTotal = 1
            lintDataBaseIndex = 1
            lintSequence = 1
        End If

        ' Index runs from 1 to 32767 inside one Sequencia. When the next value would be 32768, a
        ' new sequence starts at 1 while IndexTotal keeps counting. For example, a last row with
        ' Sequencia 4, Index 32767 and IndexTotal 98301 gives a new row with Sequencia 5, Index 1
        ' and IndexTotal 98302.
        If lintDataBaseIndex = 32768 Then
            lintSequence = lintSequence + 1
            lintDataBaseIndex = 1
        End If

        lrDBQuery.AddNew()

        lrDBQuery.Fields.Item("Sequencia").Value() = lintSequence
        lrDBQuery.Fields.Item("Index").Value() = lintDataBaseIndex
        lrDBQuery.Fields.Item("Varredura").Value() = 1
        lrDBQuery.Fields.Item("Tipo_Grafico").Value() = 1 'minuto x segundo - WMT305
        lrDBQuery.Fields.Item("IndexTotal").Value() = lintDataBaseIndexTotal 'Index Total do equipamento

        ' A read error, or the first or last row of a run, stores zeros in all six measurement
        ' fields. The start and finish flags are cleared here, so each writes only one such row.
        ' The pause flag is left as it is.
        If pblnErrorLeitura Or fblnIsStartingTrendWMT305 Or fblnIsFinishingTrendWMT305 Then
            'Caso exista erro de leitura ou seja o começo ou fim da varredura, então
            'usar valores nulos para preencher nos campos correspondentes
            lrDBQuery.Fields.Item("DEFA").Value() = 0
            lrDBQuery.Fields.Item("ATEN").Value() = 0
            lrDBQuery.Fields.Item("BRIX").Value() = 0
            lrDBQuery.Fields.Item("TAMO").Value() = 0
            lrDBQuery.Fields.Item("TINT").Value() = 0
            lrDBQuery.Fields.Item("VOUT").Value() = 0

            fblnIsStartingTrendWMT305 = False
            fblnIsFinishingTrendWMT305 = False

        Else
            'ler lista de dados pra salvar no banco de dados
            Dim tmpStrReadData As String
            tmpStrReadData = ""

            Dim intLoop As Byte
            ' The two Select blocks must list the mnemonics in the same order; otherwise a value
            ' is saved under one field and shown in another text box.
            For intLoop = 1 To 6
                Select Case intLoop
                    Case 1
                        tmpStrReadData = "DEFA"
                    Case 2
                        tmpStrReadData = "BRIX"
                    Case 3
                        tmpStrReadData = "TAMO"
                    Case 4
                        tmpStrReadData = "TINT"
                    Case 5
                        tmpStrReadData = "VOUT"
                    Case 6
                        tmpStrReadData = "ATEN"
                End Select

                lstrSQL = "SELECT * FROM [" & lstrName_Equip & "_Modbus] WHERE Mnemonico = '" & tmpStrReadData & "' ;"

                ' Each value is read from the configuration table in Trab.mdb under the
                ' application path, looked up by its Mnemonico, not from the trend file.
                lfloatValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                lrDBQuery.Fields.Item(tmpStrReadData).Value() = lfloatValor

                Select Case intLoop
                    Case 1
                        txtCanalDEFA.Text = lfloatValor
                    Case 2
                        txtBRIX.Text = lfloatValor
                    Case 3
                        txtTempAmostra.Text = lfloatValor
                    Case 4
                        txtTempInterna.Text = lfloatValor
                    Case 5
                        txtSaidaAnalog.Text = lfloatValor
                    Case 6
                        txtCanalATEN.Text = lfloatValor
                End Select
            Next
        End If

        ' Date.Now is taken once, so the date value and its text form cannot fall on different
        ' seconds.
        Dim lDtNow As Date = Date.Now
        lrDBQuery.Fields.Item("Date_Time").Value() = lDtNow
        lrDBQuery.Fields.Item("date_Time_Text").Value() = lDtNow.ToString
        Dim dta As DAO.Field
        dta = lrDBQuery.Fields.Item("Date_Time")
        ' The date is read back from the field, so ToOADate, Ano, Mes, Dia, Hora, Minuto and
        ' Segundo match what the record holds. In OA dates the time is the fractional part; for
        ' example 18:00 gives .75.
        Dim dFromField As Date = dta.Value
        Dim doubleFrom As Double = dFromField.ToOADate()
        lrDBQuery.Fields.Item("ToOADate").Value() = doubleFrom

        lrDBQuery.Fields.Item("Ano").Value() = CDate(lrDBQuery.Fields.Item("Date_Time").Value()).Year
        lrDBQuery.Fields.Item("Mes").Value() = CDate(lrDBQuery.Fields.Item("Date_Time").Value()).Month
        lrDBQuery.Fields.Item("Dia").Value() = CDate(lrDBQuery.Fields.Item("Date_Time").Value()).Day
        lrDBQuery.Fields.Item("Hora").Value() = CDate(lrDBQuery.Fields.Item("Date_Time").Value()).Hour
        lrDBQuery.Fields.Item("Minuto").Value() = CDate(lrDBQuery.Fields.Item("Date_Time").Value()).Minute
        lrDBQuery.Fields.Item("Segundo").Value() = CDate(lrDBQuery.Fields.Item("Date_Time").Value()).Second

        'Tipo Equipamento 1 - WMT305
        lrDBQuery.Fields.Item("Tipo_Equip").Value() = lintIndexEquip

        ' Nothing is written to the file until Update. If an error is raised before it, the new
        ' row is dropped.
        lrDBQuery.Update()

        ' Both DAO objects are closed before the chart reload, which opens the same trend file
        ' again through OLE DB.
        lrDBQuery.Close()
        db.Close()

        'Atualização do banco de dados.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
            Me.chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = False
            ' The sequence passed here may be the new one after a rollover.
            SubUpdateWMT305Chart(lintSequence) 'atualiza tela com os últimos dados.
        End If

        'Atualiza tela depois de salvar no trend
        If (gblnShowFormGrafico) Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        Else
            If (gblnShowFormMonitoracao) Then
                gblnShowFormMonitoracao = False

                frmMain.tmrFormShow.Interval = 2
                frmMain.tmrFormShow.Enabled = True
            Else
                If (gblnShowfrmConfigWUI211) Then
                    gblnShowfrmConfigWUI211 = False
                    frmMain.tmrFormShow.Interval = 3
                    frmMain.tmrFormShow.Enabled = True
                Else
                    If (gblnShowfrmTestComm) Then
                        gblnShowfrmTestComm = False
                        frmMain.tmrFormShow.Interval = 4
                        frmMain.tmrFormShow.Enabled = True
                    Else
                        If (gblnShowfrmMonitoraAlarme) Then 'Form Monitora Alarmes 
                            gblnShowfrmMonitoraAlarme = False
                            frmMain.tmrFormShow.Interval = 5
                            frmMain.tmrFormShow.Enabled = True
                        Else
                            If (gblnShowfrmWMP511) Then
                                gblnShowfrmWMP511 = False
                                frmMain.tmrFormShow.Interval = 6
                                frmMain.tmrFormShow.Enabled = True
                            Else
                                If (gblnShowfrmConfigWUC711) Then
                                    gblnShowfrmConfigWUC711 = False
                                    frmMain.tmrFormShow.Interval = 7
                                    frmMain.tmrFormShow.Enabled = True
                                Else
                                    If (gblnShowfrmWUC711_Dwl_Up) Then
                                        gblnShowfrmWUC711_Dwl_Up = False
                                        frmMain.tmrFormShow.Interval = 8
                                        frmMain.tmrFormShow.Enabled = True
                                    Else
                                        If (gblnShowfrmMonitoraAlarmeWMT305) Then
                                            gblnShowfrmMonitoraAlarmeWMT305 = False
                                            frmMain.tmrFormShow.Interval = 10
                                            frmMain.tmrFormShow.Enabled = True
                                        Else
                                            If (gblnShowfrmConfigWMT305) Then
                                                gblnShowfrmConfigWMT305 = False
                                                frmMain.tmrFormShow.Interval = 11
                                                frmMain.tmrFormShow.Enabled = True
                                            Else
                                                If (gblnShowfrmConfigWUC401) Then
                                                    gblnShowfrmConfigWUC401 = False
                                                    frmMain.tmrFormShow.Interval = 12
                                                    frmMain.tmrFormShow.Enabled = True
                                                Else
                                                    If (gblnShowfrmConfigI200) Then 'Configuração Dispositivos I200
                                                        gblnShowfrmConfigI200 = False
                                                        frmMain.tmrFormShow.Interval = 17
                                                        frmMain.tmrFormShow.Enabled = True
                                                    Else
                                                        If (gblnShowfrmWMT305_DataLog) Then
                                                            gblnShowfrmWMT305_DataLog = False
                                                            frmMain.tmrFormShow.Interval = 18
                                                            frmMain.tmrFormShow.Enabled = True
                                                        End If 'gblnShowfrmWMT305_DataLog
                                                    End If 'gblnShowfrmConfigI200
                                                End If 'gblnShowfrmConfigWUC401
                                            End If 'gblnShowfrmConfigWMT305
                                        End If 'gblnShowfrmMonitoraAlarmeWMT305
                                    End If 'gblnShowfrmWUC711_Dwl_Up
                                End If 'gblnShowfrmConfigWUC711
                            End If 'gblnShowfrmWMP511
                        End If 'gblnShowfrmMonitoraAlarme
                    End If 'gblnShowfrmTestComm
                End If 'gblnShowfrmConfigWUI211
            End If 'gblnShowFormMonitoracao
        End If 'gblnShowFormGrafico


        FunblnUpdateChartWMT305 = True
        Exit Function
' Every failure above lands here and is only printed to debug output, so the caller sees no
' exception. The trend file is closed if it is still open.
Erro:
        Debug.Print(Err.Description)
        On Error GoTo -1
        On Error Resume Next
        If lrDBQuery IsNot Nothing Then lrDBQuery.Close()
        If db IsNot Nothing Then db.Close()
    End Function

    '============================================================================================
    Private Sub frmWMT305_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    '============================================================================================
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        'Ajuste para tirar visualização vermelha quando abre um trend.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        'Fecha tela de extras, caso esteja aberta quando fechar a tela de configuração de equipamento.
        If (MGE_CheckIsFormOpened("frmHistorico")) Then
            frmHistorico.Close()
        End If
    End Sub

    Public Sub SubUpdateWMT305Chart(ByVal pintSequence As Integer)
    Try
        ' While paused, the redraw is skipped, but FunblnUpdateChartWMT305 has already stored the
        ' row, so the data keeps growing.
        If fblnIsPauseTrendWMT305 = True Then
            'CODIGO PARA STOP O TREND
            Exit Sub
        End If

        'Resolve alguns problemas com o campo Date_time_Text
        Call Sub_CheckFieldDate_Time_Text()

        'Resolve alguns problemas com os campos Ano,Mes,Dia,Hora,Minuto,Segundo
        Call Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

        Dim newConn As New OleDb.OleDbConnection
        Dim newCmd As New OleDb.OleDbCommand
        Dim daprod As New OleDb.OleDbDataAdapter

        'Cria uma conexão com o banco
        Dim lintIndexEquip As Integer
        lintIndexEquip = 0
        Dim lstrName_Equip As String
        lstrName_Equip = ""
        Call Sub_GetIDandNomeEqui(lintIndexEquip, lstrName_Equip)

        newConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        newCmd.Connection = newConn
        ' OLE DB binds "?" by position, so the "@Sequencia" name is only a label. Only rows of the
        ' given sequence are loaded, so right after a rollover the chart holds just the newest
        ' row.
        newCmd.CommandText = "Select * FROM [" & lstrName_Equip & "_Grafico] WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
        newCmd.Parameters.AddWithValue("@Sequencia", pintSequence)

        daprod.SelectCommand = newCmd

        Dim dt As New DataTable

        'Preenche o datatable com os dados do banco
        daprod.Fill(dt)

        'Limpa valores da serie
        Me.NlineDefasagem.Values.Clear()
        'Preenche o valor do eixo y da serie com o campo tot  do datatable
        Me.NlineDefasagem.Values.FillFromDataTable(dt, "DEFA")
        Me.NlineDefasagem.XValues.Clear()
        'Preenche o valor do eixo x da serie com o campo date_time do datatable
        Me.NlineDefasagem.XValues.FillFromDataTable(dt, "Date_Time")

        'Preenche o valor do eixo y da serie com o campo tot  do datatable
        Me.NlineAtenuacao.Values.Clear()
        Me.NlineAtenuacao.Values.FillFromDataTable(dt, "ATEN")
        'Preenche o valor do eixo x da serie com o campo date_time do datatable
        Me.NlineAtenuacao.XValues.Clear()
        Me.NlineAtenuacao.XValues.FillFromDataTable(dt, "Date_Time")

        'Preenche o valor do eixo y da serie com o campo tot  do datatable
        Me.NlineBRIX.Values.Clear()
        Me.NlineBRIX.Values.FillFromDataTable(dt, "BRIX")
        'Preenche o valor do eixo x da serie com o campo date_time do datatable
        Me.NlineBRIX.XValues.Clear()
        Me.NlineBRIX.XValues.FillFromDataTable(dt, "Date_Time")

        'Preenche o valor do eixo y da serie com o campo tot  do datatable
        Me.NlineTempAmostra.Values.Clear()
        Me.NlineTempAmostra.Values.FillFromDataTable(dt, "TAMO")
        'Preenche o valor do eixo x da serie com o campo date_time do datatable
        Me.NlineTempAmostra.XValues.Clear()
        Me.NlineTempAmostra.XValues.FillFromDataTable(dt, "Date_Time")

        'Preenche o valor do eixo y da serie com o campo tot  do datatable
        Me.NlineTempInterna.Values.Clear()
        Me.NlineTempInterna.Values.FillFromDataTable(dt, "TINT")
        'Preenche o valor do eixo x da serie com o campo date_time do datatable
        Me.NlineTempInterna.XValues.Clear()
        Me.NlineTempInterna.XValues.FillFromDataTable(dt, "Date_Time")

        'Preenche o valor do eixo y da serie com o campo tot  do datatable
        Me.NlineSaidaAnalog.Values.Clear()
        Me.NlineSaidaAnalog.Values.FillFromDataTable(dt, "VOUT")
        'Preenche o valor do eixo x da serie com o campo date_time do datatable
        Me.NlineSaidaAnalog.XValues.Clear()
        Me.NlineSaidaAnalog.XValues.FillFromDataTable(dt, "Date_Time")

        Call AjusteScalaEixos()
        'Design do escalonamento e exibição
        Dim scaleConfiguratorTmp As NDateTimeScaleConfigurator
        scaleConfiguratorTmp = New NDateTimeScaleConfigurator()
        scaleConfiguratorTmp.EnableUnitSensitiveFormatting = False
        scaleConfiguratorTmp.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        With scaleConfiguratorTmp
            .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)
            ' Without tick rounding, the time axis starts at the first sample and ends at the last
            ' one.
            .RoundToTickMax = False
            .RoundToTickMin = False
        End With

        m_Chart.Axis(StandardAxis.Bottom).ScaleConfigurator = scaleConfiguratorTmp

        'Ajusta atributos da serie para poder desenhar
        MostrarMarcador_Valor(NlineBRIX, False, False)

        ' BRIX sits on both the Left axis and the red axis, and Atenuação on both the Right axis
        ' and the orange axis. The other four series sit only on their own custom axis.
        NlineBRIX.DisplayOnAxis(StandardAxis.Left, True)
        NlineBRIX.DisplayOnAxis(StandardAxis.Right, False)
        NlineBRIX.DisplayOnAxis(m_RedAxis.AxisId, True)
        NlineBRIX.Name = "BRIX"
        NlineBRIX.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


        'Ajusta atributos da serie para poder desenhar
        MostrarMarcador_Valor(NlineAtenuacao, False, False)

        NlineAtenuacao.DisplayOnAxis(StandardAxis.Left, False)
        NlineAtenuacao.DisplayOnAxis(StandardAxis.Right, True)
        NlineAtenuacao.DisplayOnAxis(m_OrangeAxis.AxisId, True)
        NlineAtenuacao.Name = "Atenuação"
        NlineAtenuacao.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        'Ajusta atributos da serie para poder desenhar
        MostrarMarcador_Valor(NlineDefasagem, False, False)

        NlineDefasagem.DisplayOnAxis(StandardAxis.Left, False)
        NlineDefasagem.DisplayOnAxis(StandardAxis.Right, False)
        NlineDefasagem.DisplayOnAxis(m_GreenAxis.AxisId, True)
        NlineDefasagem.Name = "Defasagem"
        NlineDefasagem.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        'Ajusta atributos da serie para poder desenhar
        MostrarMarcador_Valor(NlineTempAmostra, False, False)

        NlineTempAmostra.DisplayOnAxis(StandardAxis.Left, False)
        NlineTempAmostra.DisplayOnAxis(StandardAxis.Right, False)
        NlineTempAmostra.DisplayOnAxis(m_BlueAxis.AxisId, True)
        NlineTempAmostra.Name = "Temp Amostra"
        NlineTempAmostra.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        'Ajusta atributos da serie para poder desenhar
        MostrarMarcador_Valor(NlineTempInterna, False, False)

        NlineTempInterna.DisplayOnAxis(StandardAxis.Left, False)
        NlineTempInterna.DisplayOnAxis(StandardAxis.Right, False)
        NlineTempInterna.DisplayOnAxis(m_VioletAxis.AxisId, True)
        NlineTempInterna.Name = "Temp Interna"
        NlineTempInterna.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        'Ajusta atributos da serie para poder desenhar
        MostrarMarcador_Valor(NlineSaidaAnalog, False, False)

        NlineSaidaAnalog.DisplayOnAxis(StandardAxis.Left, False)
        NlineSaidaAnalog.DisplayOnAxis(StandardAxis.Right, False)
        NlineSaidaAnalog.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
        NlineSaidaAnalog.Name = "S Analog"
        NlineSaidaAnalog.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


        'VERIFICAR VALORES PARA ATUALIZAR
        UpdateAxis(dt)

        ' ShowScale must run after the DisplayOnAxis calls above, because it changes which series
        ' sit on the Left axis.
        ShowSeriesChart()

        'Esconde ou mostra eixos dependendo do boolean
        ShowScale(chkShowScale.Checked)

        'Atualiza componente que desenha os graficos e atualiza os dados em tela
        Me.chartControl.Refresh()

        'finalização
        newConn.Dispose()
        newCmd.Dispose()
        daprod.Dispose()
        dt.Dispose()

        Me.chartControl.Refresh()


        ' The min and max are taken from BRIX only, after the series have been filled for the
        ' current sequence.
        fdbdMaxValueXS = NlineBRIX.Values(NlineBRIX.Values.FindMaxValue)
        fdbdMinValueXS = NlineBRIX.Values(NlineBRIX.Values.FindMinValue)

    Catch excp As Exception
        MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try
    End Sub

    '-------------------------------
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        ' mostra ou esconde o eixo x do gráfico
        Try
            ' The red and Right axes are never toggled. With scales hidden, every series is also
            ' put on the Left axis so all stay drawn against one visible scale. With scales shown,
            ' only BRIX stays on Left.
            Me.m_GreenAxis.Visible = pblnShow
            Me.m_BlueAxis.Visible = pblnShow
            Me.m_VioletAxis.Visible = pblnShow
            Me.m_TurquoiseAxis.Visible = pblnShow
            Me.m_OrangeAxis.Visible = pblnShow
            If pblnShow = True Then
                Me.NlineBRIX.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineTempAmostra.DisplayOnAxis(StandardAxis.Left, False)
                Me.NlineTempInterna.DisplayOnAxis(StandardAxis.Left, False)
                Me.NlineSaidaAnalog.DisplayOnAxis(StandardAxis.Left, False)
                Me.NlineAtenuacao.DisplayOnAxis(StandardAxis.Left, False)
                Me.NlineDefasagem.DisplayOnAxis(StandardAxis.Left, False)
            Else
                Me.NlineBRIX.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineTempAmostra.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineTempInterna.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineSaidaAnalog.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineAtenuacao.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineDefasagem.DisplayOnAxis(StandardAxis.Left, True)
            End If
        Catch excp As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    '-------------------------------
    Public Sub Sub_RemoveAllSeries()
        ' m_Chart is reassigned to the first chart of the control. The plot is placed at 5% and
        ' 15% of its parent.
        m_Chart = Me.chartControl.Charts(0)
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))
        'Remove todas as séries
        m_Chart.Series.Remove(NlineDefasagem)
        m_Chart.Series.Remove(NlineBRIX)
        m_Chart.Series.Remove(NlineTempAmostra)
        m_Chart.Series.Remove(NlineTempInterna)
        m_Chart.Series.Remove(NlineSaidaAnalog)
        m_Chart.Series.Remove(NlineAtenuacao)

        ' All six axis fields must be set before this call, because each Id is read.
        m_Chart.Axes.RemoveCustomAxis(m_RedAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_GreenAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_BlueAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_VioletAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_TurquoiseAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_OrangeAxis.Id)

        Me.chartControl.Refresh()

    End Sub '======================================================================================
End Class '==========================================================================================
