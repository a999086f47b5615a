' Handles the context menu and widget events of a screen form that shows instrument widgets
' (meters, thermometers, gauges, stop lights) inside VbWidgetWin1. Deleting hides the selected
' widget and removes its saved rows from the TelaControleDef table, keyed by screen index, a type
' code from 1 to 5 and an instance number taken from the device name. Sub_ShowControls reads those
' rows back for screen ginSelectScreeen, rebuilds each device name from the same type code and
' instance, and applies label, scale, position and size. Both paths share the gdbTrab database and
' the type-code-to-name-prefix mapping, so the two must be changed together. Two toggle menus
' switch moving and resizing on or off for every widget at once.
Imports System.ComponentModel
Imports Nevron.Chart
Imports Nevron.Chart.DBChart
Imports Nevron.Chart.WinForm
Imports Nevron.Data
Imports Nevron.Data.Common
Imports Nevron.Drawing
Imports Nevron.GraphicsCore
Imports Nevron.Presentation
Imports Nevron.UI
Imports System.Timers

Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.Widgets



Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '                               MENU ANIMATION
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim xBorderLabel As GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim xObject As Object
        Dim xValue() As String
        Dim xValue2() As String


        '******************************************************************************
        'Verifica se há algum objeto selecionado.
        '******************************************************************************
        Try
            '******************************************************************************
            'Recupera o objeto selecionado.
            '******************************************************************************
            xObject = VbWidgetWin1.Widget.GetSelectedObject
        Catch ex As Exception
            ' If GetSelectedObject raises, the click is treated as having no selection, so nothing
            ' is hidden or deleted and the form is only repainted.
            xObject = Nothing
        End Try

        '******************************************************************************
        'Recupera o indice da tela. 
        'O nome da tela tem que ter uma estrutura válida para que 
        'o sistema faça a verificação.
        '******************************************************************************
        xValue2 = Me.Name.Split("_")

        ' xObject is declared As Object, so every member access below is late-bound and is
        ' resolved on the widget's actual class at run time.
        If IsNothing(xObject) = False Then

            '******************************************************************************
            'Inicializa variável que será mostrada no label.
            '******************************************************************************
            xObject.BorderLabelList(0).Text = "Var"
            ' The label has just been reset to "Var" for any selected widget, including a slider,
            ' before the type is checked.
            If xObject.GetDeviceType = DeviceType.MOVEMENT_METER Then
                '************************************************************************** 
                'Caso for widget do tipo movement meter 
                '************************************************************************** 
                '************************************************************************** 
                'Recupera o nome do device.
                'O nome do device é no seguinte formato: Meter_S_00001.
                '************************************************************************** 
                xValue = CType(xObject, GraphicsServer.GSNet.Widgets.Meter).DeviceName.Split("_")
                ' For a device name such as Meter_S_00001, the split gives ("Meter", "S",
                ' "00001"), so xValue(1) is "S" and the type code is 1. Any other middle segment,
                ' such as "I", gives type code 2.
                If xValue(1).StartsWith("S") Then
                    '******************************************************************************
                    'Recupera o tipo do objeto e o numero da instância se é tipo S (Standard) ou 
                    'I (Inverted).
                    '******************************************************************************
                    gstrucSelectedControl.sintTipoControl = 1
                Else
                    gstrucSelectedControl.sintTipoControl = 2
                End If
                ' The instance is always the last segment of the device name, "00001" in the
                ' example above. The screen index is the last segment of the form's Name after
                ' splitting on "_", so a name ending in "_3" yields "3".
                gstrucSelectedControl.sintInstancia = xValue(xValue.GetUpperBound(0))
                gstrucSelectedControl.Tela = xValue2(xValue2.GetUpperBound(0))
            ElseIf xObject.GetDeviceType = DeviceType.THERMOMETER Then
                '************************************************************************** 
                'Caso for widget do tipo thermometer 
                '************************************************************************** 
                '************************************************************************** 
                'Recupera o nome do device.
                '************************************************************************** 

                xValue = CType(xObject, GraphicsServer.GSNet.Widgets.Thermometer).DeviceName.Split("_")

                ' Thermometers get type code 3, whatever their middle segments are.
                ' Sub_ShowControls looks them up again as "Termo_" plus the instance.
                gstrucSelectedControl.sintInstancia = xValue(xValue.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 3
                gstrucSelectedControl.Tela = xValue2(xValue2.GetUpperBound(0))
            ElseIf xObject.GetDeviceType = DeviceType.GAUGE Then
                '************************************************************************** 
                'Caso for widget do tipo Gauge 
                '************************************************************************** 
                '************************************************************************** 
                'Recupera o nome do device.
                '************************************************************************** 
                xValue = CType(xObject, GraphicsServer.GSNet.Widgets.Gauge).DeviceName.Split("_")

                ' Gauges get type code 4 and are looked up again as "Gauge_V_" plus the instance.
                gstrucSelectedControl.sintInstancia = xValue(xValue.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 4
                gstrucSelectedControl.Tela = xValue2(xValue2.GetUpperBound(0))
            ElseIf xObject.GetDeviceType = DeviceType.STOP_LIGHT Then
                '************************************************************************** 
                'Caso for widget do tipo Stop Light 
                '************************************************************************** 
                '************************************************************************** 
                'Recupera o nome do device.
                '************************************************************************** 

                xValue = CType(xObject, GraphicsServer.GSNet.Widgets.StopLight).DeviceName.Split("_")
                ' Stop lights get type code 5 and are looked up again as "Stop_" plus the
                ' instance.
                gstrucSelectedControl.sintInstancia = xValue(xValue.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 5
                gstrucSelectedControl.Tela = xValue2(xValue2.GetUpperBound(0))

            ElseIf xObject.GetDeviceType = DeviceType.SLIDER Then
                '************************************************************************** 
                'Caso for widget do tipo Slider 
                '************************************************************************** 
                Dim xObj As Slider = xObject
            End If
            ' The widget is only hidden and stays in DeviceList. A selected slider is hidden too,
            ' but it gets no type code and no row is deleted for it.
            xObject.IsVisible = False

        End If

        ' This removes every TelaControleDef row with the same screen, type and instance. The
        ' values are those set above, so it runs only for a selected widget of those types.
        If IsNothing(xObject) = False AndAlso (xObject.GetDeviceType = DeviceType.MOVEMENT_METER OrElse xObject.GetDeviceType = DeviceType.THERMOMETER OrElse _
            xObject.GetDeviceType = DeviceType.GAUGE OrElse xObject.GetDeviceType = DeviceType.STOP_LIGHT) Then
            ' Execute runs a Jet/Access-style DELETE on gdbTrab. The three values are concatenated
            ' straight into the SQL text, so they are inserted exactly as they were stored in
            ' gstrucSelectedControl.
            gdbTrab.Execute("DELETE * FROM  TelaControleDef WHERE IndiceTela = " & gstrucSelectedControl.Tela & _
                             " AND Tipo = " & gstrucSelectedControl.sintTipoControl & " AND Instancia = " & gstrucSelectedControl.sintInstancia & " ; ")
        End If
        ' Repaints the form so the hidden widget disappears at once.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Loads every saved control of screen ginSelectScreeen and applies its label, scale limits,
    ''' position and size to the matching widget. Any error ends the whole load through the
    ''' outer Catch, which reports it.
    ''' </summary>
    Private Sub Sub_ShowControls()
        Dim xRs1 As DAO.Recordset
        Dim xSQL As String
        Dim xObject As Object
        Dim xANDlabel As WidgetBorderLabel
        Dim xsrcString As String
        Try
            ' Reads rows from the same table and IndiceTela column that MnuDeletar_Click deletes
            ' from.
            xSQL = "SELECT * FROM TelaControleDef WHERE IndiceTela = " & ginSelectScreeen & "; "

            xRs1 = gdbTrab.OpenRecordset(xSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' When the screen has no saved rows, the loop is skipped and only the repaint below
            ' runs.
            If xRs1.EOF = False Then
                Do While xRs1.EOF = False
                    ' Both values are reset for each row, so a row whose Tipo is outside 1 to 5
                    ' searches for a name made of the instance alone and never reuses the previous
                    ' row's widget.
                    xObject = Nothing
                    xsrcString = ""
                    If xRs1.Fields("Tipo").Value = 1 Then
                        xsrcString = "Meter_S_"
                        ' CType on Nothing still yields Nothing. The widget itself is assigned
                        ' only by the DeviceList search below.
                        xObject = CType(xObject, GraphicsServer.GSNet.Widgets.Meter)
                    ElseIf xRs1.Fields("Tipo").Value = 2 Then
                        xsrcString = "Meter_I_"
                        xObject = CType(xObject, GraphicsServer.GSNet.Widgets.Meter)
                    ElseIf xRs1.Fields("Tipo").Value = 3 Then
                        xsrcString = "Termo_"
                        xObject = CType(xObject, GraphicsServer.GSNet.Widgets.Thermometer)
                    ElseIf xRs1.Fields("Tipo").Value = 4 Then
                        xsrcString = "Gauge_V_"
                        xObject = CType(xObject, GraphicsServer.GSNet.Widgets.Gauge)

                    ElseIf xRs1.Fields("Tipo").Value = 5 Then
                        xsrcString = "Stop_"
                        xObject = CType(xObject, GraphicsServer.GSNet.Widgets.StopLight)

                    End If

                    Try
                        ' Matches the rebuilt name exactly. For example, Tipo 1 with Instancia
                        ' "00001" searches for "Meter_S_00001", the same format MnuDeletar_Click
                        ' splits.
                        For Each xItem In VbWidgetWin1.Widget.DeviceList
                            ' devicename is accessed late-bound on each device, so the comparison
                            ' is whatever Object equality the runtime applies to the two values.
                            If xItem.devicename = xsrcString & xRs1.Fields("Instancia").Value Then
                                xObject = xItem
                                Exit For
                            End If
                        Next
                    Catch ex As Exception

                    End Try

                    ' If no device matched, xObject is still Nothing here and this access raises.
                    ' The outer Catch then reports the error and skips all remaining rows.
                    xANDlabel = xObject.BorderLabelList(0)
                    ' A null NVar leaves the label unchanged rather than clearing it.
                    If IsDBNull(xRs1.Fields("NVar").Value) = False Then
                        xANDlabel.Text = xRs1.Fields("NVar").Value

                    End If

                    ' Both meter variants (types 1 and 2) reset their first needle to zero. Scale
                    ' limits are set only from non-null Max and Min columns, so a null keeps the
                    ' widget's current limit.
                    If xRs1.Fields("Tipo").Value = 1 Or _
                        xRs1.Fields("Tipo").Value = 2 Then

                        'INFRAZERO PARA TODOS
                        xObject.NeedleList(0).Value = 0

                        If IsDBNull(xRs1.Fields("Max").Value) = False Then
                            xObject.ScaleValueMax = xRs1.Fields("Max").Value
                        End If

                        If IsDBNull(xRs1.Fields("Min").Value) = False Then
                            xObject.ScaleValueMin = xRs1.Fields("Min").Value
                        End If

                        xObject.IsVisible = True
                    End If

                    ' The thermometer is reset through its value property rather than a needle,
                    ' and becomes visible again even if it was hidden by a deletion earlier in the
                    ' session.
                    If xRs1.Fields("Tipo").Value = 3 Then

                        If IsDBNull(xRs1.Fields("Max").Value) = False Then
                            xObject.ScaleValueMax = xRs1.Fields("Max").Value
                        End If

                        If IsDBNull(xRs1.Fields("Min").Value) = False Then
                            xObject.ScaleValueMin = xRs1.Fields("Min").Value
                        End If
                        xObject.value = 0
                        xObject.IsVisible = True
                    End If

                    ' A gauge needs at least two entries in NeedleList. Both needles are zeroed
                    ' before the scale limits are applied.
                    If xRs1.Fields("Tipo").Value = 4 Then
                        Dim xNeedle1 As GraphicsServer.GSNet.Widgets.NeedleBase
                        Dim xNeedle2 As GraphicsServer.GSNet.Widgets.NeedleBase
                        xNeedle1 = xObject.NeedleList(0)
                        xNeedle2 = xObject.NeedleList(1)
                        xNeedle1.Value = 0
                        xNeedle2.Value = 0


                        If IsDBNull(xRs1.Fields("Max").Value) = False Then
                            xObject.ScaleValueMax = xRs1.Fields("Max").Value
                        End If

                        If IsDBNull(xRs1.Fields("Min").Value) = False Then
                            xObject.ScaleValueMin = xRs1.Fields("Min").Value
                        End If

                        xObject.IsVisible = True
                    End If

                    ' Stop lights have no scale. They only switch their first bulb off and become
                    ' visible.
                    If xRs1.Fields("Tipo").Value = 5 Then
                        'Alterar para apagado
                        xObject.BulbList(0).IsActive = False
                        xObject.IsVisible = True
                    End If

                    ' X, Y, SizeX and SizeY are not checked for null the way Max and Min are. A
                    ' null value fails the conversion, and the outer Catch ends the load.
                    Dim xX As Point
                    xX.X = xRs1.Fields("X").Value
                    xX.Y = xRs1.Fields("Y").Value
                    xObject.location = xX
                    Dim xsize As Size
                    xsize.Height = xRs1.Fields("SizeY").Value
                    xsize.Width = xRs1.Fields("SizeX").Value
                    xObject.Size = xsize
                    ' MoveNext must stay the last step of the loop body; if any path skipped it,
                    ' the Do While would never reach EOF.
                    xRs1.MoveNext()
                Loop
            End If
            ' Repaints once after all rows have been applied, instead of after each widget.
            Me.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' xRs1 is still Nothing when OpenRecordset itself failed, so the recordset is closed
            ' only if it was opened.
            If IsNothing(xRs1) = False Then xRs1.Close()
        End Try
    End Sub


    Private Sub VbWidgetWin1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetWin1.Click
    End Sub

    Private Sub MnuCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xObject As Object

        ' sender is used late-bound, so it must be an object that exposes a Widget property with
        ' GetSelectedObject.
        xObject = sender.Widget.GetSelectedObject
        If IsNothing(xObject) = False Then

            ' Each branch casts to the widget class that matches the device type, so a device
            ' whose type and class disagree would raise an InvalidCastException here.
            If xObject.GetDeviceType = DeviceType.MOVEMENT_METER Then
                Dim xMeter As GraphicsServer.GSNet.Widgets.Meter = CType(xObject, GraphicsServer.GSNet.Widgets.Meter)


            ElseIf xObject.GetDeviceType = DeviceType.GAUGE Then
                Dim xGauge As GraphicsServer.GSNet.Widgets.Gauge = CType(xObject, GraphicsServer.GSNet.Widgets.Gauge)

            ElseIf xObject.GetDeviceType = DeviceType.SLIDER Then
                Dim xSlider As GraphicsServer.GSNet.Widgets.Slider = CType(xObject, GraphicsServer.GSNet.Widgets.Slider)
            ElseIf xObject.GetDeviceType = DeviceType.STOP_LIGHT Then
                Dim xStopLight As GraphicsServer.GSNet.Widgets.StopLight = CType(xObject, GraphicsServer.GSNet.Widgets.StopLight)
            End If
        End If
    End Sub

    Private Sub MnuColar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xObject As Object

        ' Unlike MnuCopiar_Click, this handler reads the selection directly from VbWidgetWin1
        ' instead of from sender.
        xObject = VbWidgetWin1.Widget.GetSelectedObject
        If IsNothing(xObject) = False Then

            If xObject.GetDeviceType = DeviceType.MOVEMENT_METER Then
                Dim xMeter As GraphicsServer.GSNet.Widgets.Meter = CType(xObject, GraphicsServer.GSNet.Widgets.Meter)

            ElseIf xObject.GetDeviceType = DeviceType.GAUGE Then
                Dim xGauge As GraphicsServer.GSNet.Widgets.Gauge = CType(xObject, GraphicsServer.GSNet.Widgets.Gauge)
            ElseIf xObject.GetDeviceType = DeviceType.SLIDER Then
                Dim xSlider As GraphicsServer.GSNet.Widgets.Slider = CType(xObject, GraphicsServer.GSNet.Widgets.Slider)
            ElseIf xObject.GetDeviceType = DeviceType.STOP_LIGHT Then
                Dim xStopLight As GraphicsServer.GSNet.Widgets.StopLight = CType(xObject, GraphicsServer.GSNet.Widgets.StopLight)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the background color, background type and gradient end color from pRefMeter onto
    ''' pNewDevice. Both meters must be non-null, and no other property is copied.
    ''' </summary>
    Private Sub Sub_CreateNewMeter(ByVal pNewDevice As Meter, ByVal pRefMeter As Meter, ByVal pintIndex As Integer)

        pNewDevice.Background.Color = pRefMeter.Background.Color
        pNewDevice.Background.BackgroundType = pRefMeter.Background.BackgroundType
        pNewDevice.Background.GradientEndColor = pRefMeter.Background.GradientEndColor
    End Sub

    Private Sub lstAnimation_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)

    End Sub


    Private Sub lstAnimation_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub lstAnimation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved

    End Sub

    Private Sub MnuScreen_Animation_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuScreen_Animation.Opening

    End Sub

    Private Sub VbWidgetWin1_DragLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetWin1.DragLeave

    End Sub

    Private Sub VbWidgetWin1_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetWin1.LocationChanged

    End Sub

    Private Sub VbWidgetWin1_MouseHoverWidgetEvent(ByVal sender As System.Object, ByVal e As GraphicsServer.GSNet.Widgets.WidgetMouseEventArgs) Handles VbWidgetWin1.MouseHoverWidgetEvent

    End Sub

    Private Sub VbWidgetWin1_MouseMoveWidgetEvent(ByVal sender As System.Object, ByVal e As GraphicsServer.GSNet.Widgets.WidgetMouseEventArgs) Handles VbWidgetWin1.MouseMoveWidgetEvent

    End Sub

    Private Sub MnuMovable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMovable.Click
        ' The current state is read from the first device only, and every widget is then set to
        ' the opposite state. If DeviceList is empty, index 0 raises.
        If VbWidgetWin1.Widget.DeviceList(0).IsMovable Then
            VbWidgetWin1.Widget.SetAllObjectsIsMovable(False)
            ' The menu check mark mirrors the new state, checked meaning movable.
            MnuMovable.Checked = False
        Else
            VbWidgetWin1.Widget.SetAllObjectsIsMovable(True)
            MnuMovable.Checked = True
        End If
    End Sub

    Private Sub MnuAjusteObjeto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAjusteObjeto.Click
        ' Works the same way as MnuMovable_Click, but for resizing. The first device decides the
        ' new state for all widgets, and an empty DeviceList raises.
        If VbWidgetWin1.Widget.DeviceList(0).IsResizable Then
            VbWidgetWin1.Widget.SetAllObjectsIsResizable(False)
            MnuAjusteObjeto.Checked = False
        Else
            VbWidgetWin1.Widget.SetAllObjectsIsResizable(True)
            MnuAjusteObjeto.Checked = True
        End If
    End Sub

End Class
