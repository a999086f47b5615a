' Removes and restores the widgets of one screen against the TelaControleDef table, using each
' device's name as the link between a widget and its row. Deleting a widget parses its device name
' and the form's Name into screen, type and instance, keeps them in gstrucSelectedControl, hides
' the widget and deletes the matching row. Sub_ShowControls does the reverse: it rebuilds each
' device name from the row's type prefix and instance, finds that device in the widget window and
' applies the stored settings. Option Compare Text makes the = comparison of device names there
' case-insensitive. Two menu toggles set movability or resizability for all widgets at once.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports DAO
Imports GraphicsServer.GSNet
Imports Garravel.Mod_General

Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

#Region "Lista de Controles"

    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        Dim obj As Object
        Dim aray() As String
        Dim ArTela() As String

        Try
            ' Any exception while asking the widget window for its selection is treated as nothing
            ' selected, so the handler then only refreshes the form.
            obj = Me.VbWidgetWin1.Widget.GetSelectedObject
        Catch ex As Exception
            obj = Nothing
        End Try

        ' The screen index is the last underscore-separated part of the form's Name; a form named
        ' "frmScreen_3" gives "3".
        ArTela = Me.Name.Split("_")

        If Not (IsNothing(obj)) Then

            ' Every selected type, slider included, gets its first border label reset to "Var"
            ' before it is hidden.
            Dim bll As Widgets.WidgetBorderLabel = obj.BorderLabelList.Item(0)

            bll.Text = "Var"

            If obj.GetDeviceType = Widgets.DeviceType.Meter Then
                Dim objmeter = CType(obj, Widgets.Meter)
                aray = CType(objmeter, Widgets.DeviceBase).DeviceName.Split("_")
                ' A device name such as "Meter_S_2" splits into "Meter", "S", "2": a second part
                ' starting with "S" marks the analog meter, and the last part, "2", is the
                ' instance. These parts match the "Meter_S_" and "Meter_I_" prefixes that
                ' Sub_ShowControls builds.
                If aray(1).StartsWith("S") Then
                    gstrucSelectedControl.sintTipoControl = eTipoControlesTelaCusto.Analog_Meter
                Else
                    gstrucSelectedControl.sintTipoControl = eTipoControlesTelaCusto.Meter
                End If

                ' With Option Strict Off the instance string is converted implicitly to the
                ' field's type, so a non-numeric last part fails here.
                gstrucSelectedControl.sintInstancia = aray(aray.GetUpperBound(0))
                gstrucSelectedControl.Tela = ArTela(ArTela.GetUpperBound(0))

            ElseIf obj.GetDeviceType = Widgets.DeviceType.Thermometer Then
                Dim objtermo = CType(obj, Widgets.Thermometer)
                aray = CType(objtermo, Widgets.DeviceBase).DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = aray(aray.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = eTipoControlesTelaCusto.Thermometro
                gstrucSelectedControl.Tela = ArTela(ArTela.GetUpperBound(0))
            ElseIf obj.GetDeviceType = Widgets.DeviceType.Gauge Then
                Dim objgau = CType(obj, Widgets.Gauge)
                aray = CType(objgau, Widgets.DeviceBase).DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = aray(aray.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = eTipoControlesTelaCusto.Gauge
                gstrucSelectedControl.Tela = ArTela(ArTela.GetUpperBound(0))
            ElseIf obj.GetDeviceType = Widgets.DeviceType.StopLight Then
                Dim objstop = CType(obj, Widgets.StopLight)
                aray = CType(objstop, Widgets.DeviceBase).DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = aray(aray.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = eTipoControlesTelaCusto.StopLigth
                gstrucSelectedControl.Tela = ArTela(ArTela.GetUpperBound(0))
            ElseIf obj.GetDeviceType = Widgets.DeviceType.Slider Then
                ' A slider stores nothing in gstrucSelectedControl, so it is only hidden and no
                ' row is deleted for it.
                Dim objslider = CType(obj, Widgets.Slider)

            End If

            ' The widget is hidden rather than removed, so it stays in DeviceList and
            ' Sub_ShowControls can still find it by name.
            obj.IsVisible = False
        End If

        ' Tela, type and instance come from gstrucSelectedControl. They must match the IndiceTela,
        ' Tipo and Instancia columns that Sub_ShowControls reads; they are set above only for a
        ' selected meter, thermometer, gauge or stop light.
        If Not (IsNothing(obj)) AndAlso (obj.GetDeviceType = Widgets.DeviceType.Meter OrElse obj.GetDeviceType = Widgets.DeviceType.Thermometer OrElse _
            obj.GetDeviceType = Widgets.DeviceType.Gauge OrElse obj.GetDeviceType = Widgets.DeviceType.StopLight) Then
            ' The values are concatenated unquoted, so they compare as numbers; for form
            ' "frmScreen_3" and device "Meter_S_2" the filter is IndiceTela = 3, the analog
            ' meter's enum value and Instancia = 2.
            gdbTrab.Execute("DELETE * FROM  TelaControleDef WHERE IndiceTela = " & gstrucSelectedControl.Tela & _
                            " AND Tipo = " & gstrucSelectedControl.sintTipoControl & " AND Instancia = " & gstrucSelectedControl.sintInstancia & " ; ")
        End If


        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Loads every saved widget of the current screen and applies its label, scale, position and
    ''' size. An exception anywhere ends the whole load with a message, so rows after a bad row are
    ''' not shown.
    ''' </summary>
    Private Sub Sub_ShowControls()

        Dim rs As Recordset = Nothing
        Dim Qrys As String
        Dim obj As Object
        Dim strDevice As String

        Try
            ' The screen comes from the global ginSelectScreeen, not from the form's Name as in
            ' MnuDeletar_Click.
            Qrys = "SELECT * FROM TelaControleDef WHERE IndiceTela = " & ginSelectScreeen & "; "
            rs = gdbTrab.OpenRecordset(Qrys, RecordsetTypeEnum.dbOpenDynaset)

            If Not (rs.EOF) Then
                Do While Not (rs.EOF)             'VERIFICA SE JÁ TERMINOU O ARQUIVO
                    obj = Nothing
                    strDevice = ""

                    ' Tipo codes 1 to 5 choose the device name prefix; Tipo 2 with Instancia 4
                    ' looks for "Meter_I_4". Casting Nothing leaves obj as Nothing, so the
                    ' device's real type is settled only by the one found in the search.
                    If rs.Fields("Tipo").Value = 1 Then
                        strDevice = "Meter_S_"
                        obj = CType(obj, Widgets.Meter)
                    ElseIf rs.Fields("Tipo").Value = 2 Then
                        strDevice = "Meter_I_"
                        obj = CType(obj, Widgets.Meter)
                    ElseIf rs.Fields("Tipo").Value = 3 Then
                        strDevice = "Termo_"
                        obj = CType(obj, Widgets.Thermometer)
                    ElseIf rs.Fields("Tipo").Value = 4 Then
                        strDevice = "Gauge_V_"
                        obj = CType(obj, Widgets.Gauge)
                    ElseIf rs.Fields("Tipo").Value = 5 Then
                        strDevice = "Stop_"
                        obj = CType(obj, Widgets.StopLight)
                    End If

                    Try
                        ' Errors during the search are swallowed. If no device matches, or Tipo is
                        ' outside 1 to 5 and the prefix stays empty, obj remains Nothing and the
                        ' label lookup below throws.
                        For Each Dev As Object In Me.VbWidgetWin1.Widget.DeviceList
                            If CType(Dev, Object).devicename = strDevice & rs.Fields("Instancia").Value Then
                                obj = Dev
                                Exit For
                            End If
                        Next
                    Catch EX As Exception

                    End Try

                    Dim bll As Widgets.WidgetBorderLabel = obj.BorderLabelList.Item(0)

                    If Not (IsDBNull(rs.Fields("NVar").Value)) Then
                        bll.Text = rs.Fields("NVar").Value
                    End If

                    ' Meters reset their first needle to 0. Max and Min replace the scale only
                    ' when the column is not null; otherwise the widget keeps its current scale.
                    If rs.Fields("Tipo").Value = 1 Or rs.Fields("Tipo").Value = 2 Then

                        Dim dt As Widgets.NeedleBase = obj.NeedleList.Item(0)
                        dt.Value = 0

                        If Not (IsDBNull(rs.Fields("Max").Value)) Then
                            obj.ScaleValueMax = rs.Fields("Max").Value
                        End If

                        If (Not (IsDBNull(rs.Fields("Min").Value))) Then
                            obj.ScaleValueMin = rs.Fields("Min").Value
                        End If

                        obj.IsVisible = True


                    End If

                    If rs.Fields("Tipo").Value = 3 Then

                        If Not (IsDBNull(rs.Fields("Max").Value)) Then
                            obj.ScaleValueMax = rs.Fields("Max").Value
                        End If

                        If (Not (IsDBNull(rs.Fields("Min").Value))) Then
                            obj.ScaleValueMin = rs.Fields("Min").Value
                        End If


                        ' The thermometer's value is set on the device itself, not through a
                        ' needle list.
                        obj.value = 0
                        obj.IsVisible = True

                    End If

                    If (rs.Fields("Tipo").Value = 4) Then

                        ' A gauge row needs a device with at least two needles; both are zeroed
                        ' before the scale is applied.
                        Dim NV1 As Widgets.NeedleBase = obj.NeedleList.Item(0)
                        Dim NV2 As Widgets.NeedleBase = obj.NeedleList.Item(1)

                        NV1.Value = 0
                        NV2.Value = 0

                        If Not (IsDBNull(rs.Fields("Max").Value)) Then
                            obj.ScaleValueMax = rs.Fields("Max").Value
                        End If

                        If (Not (IsDBNull(rs.Fields("Min").Value))) Then
                            obj.ScaleValueMin = rs.Fields("Min").Value
                        End If

                        obj.IsVisible = True

                    End If

                    If (rs.Fields("Tipo").Value = 5) Then

                        ' The stop light's first bulb is switched off, so the widget is shown with
                        ' that bulb inactive.
                        Dim objb As Widgets.Bulb = CType(obj.BulbList(0), Widgets.Bulb)
                        objb.IsActive = False
                        obj.IsVisible = True

                    End If

                    Dim pt As New Point
                    ' Position and size columns are read without null checks, so a null X, Y,
                    ' SizeX or SizeY raises an error and ends the load.
                    pt.X = rs.Fields("X").Value
                    pt.Y = rs.Fields("Y").Value

                    obj.location = pt

                    Dim sz As New Size
                    sz.Height = rs.Fields("SizeY").Value
                    sz.Width = rs.Fields("SizeX").Value


                    obj.Size = sz

                    ' MoveNext is the loop's only advance, so every path through the body must
                    ' reach it to avoid repeating the same row.
                    rs.MoveNext()

                Loop


            End If

            Me.Refresh()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' rs stays Nothing if building the query or opening the recordset failed, and the
            ' check avoids closing it then.
            If Not (IsNothing(rs)) Then rs.Close()
        End Try

    End Sub

    Private Sub VbWidgetWin1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbWidgetWin1.Click


    End Sub

    Private Sub MnuCopiar_Click(sender As Object, e As EventArgs)

        ' sender is used late-bound, so it must expose a Widget property with GetSelectedObject;
        ' the handler has no Handles clause.
        Dim obj As Object = sender.Widget.GetSelectedObject


        If Not (IsNothing(obj)) Then

            If obj.GetDeviceType = Widgets.DeviceType.Meter Then
                Dim objmeter = CType(obj, Widgets.Meter)
            ElseIf obj.GetDeviceType = Widgets.DeviceType.Gauge Then
                Dim objgauge = CType(obj, Widgets.Gauge)
            ElseIf obj.GetDeviceType = Widgets.DeviceType.Slider Then
                Dim objslider = CType(obj, Widgets.Slider)
            ElseIf obj.GetDeviceType = Widgets.DeviceType.StopLight Then
                Dim objstop = CType(obj, Widgets.StopLight)
            End If

        End If


    End Sub

    Private Sub MnuColar_Click(sender As Object, e As EventArgs)

        ' Unlike MnuCopiar_Click, the selection is read from VbWidgetWin1 directly rather than
        ' from sender.
        Dim obj As Object = Me.VbWidgetWin1.Widget.GetSelectedObject

        If Not (IsNothing(obj)) Then

            If obj.GetDeviceType = Widgets.DeviceType.Meter Then
                Dim objmeter = CType(obj, Widgets.Meter)
            ElseIf obj.GetDeviceType = Widgets.DeviceType.Gauge Then
                Dim objgauge = CType(obj, Widgets.Gauge)
            ElseIf obj.GetDeviceType = Widgets.DeviceType.Slider Then
                Dim objslider = CType(obj, Widgets.Slider)
            ElseIf obj.GetDeviceType = Widgets.DeviceType.StopLight Then
                Dim objstop = CType(obj, Widgets.StopLight)

            End If
        End If
    End Sub

    Private Sub Sub_CreateNewMeter(ByVal pNewDevice As Widgets.Meter, ByVal pRefMeter As Widgets.Meter, ByVal pintIndex As Integer)

        ' Copies the reference meter's background color, background type and gradient end color
        ' onto the new meter; other properties are left as they are.
        pNewDevice.Background.Color = pRefMeter.Background.Color
        pNewDevice.Background.BackgroundType = pRefMeter.Background.BackgroundType
        pNewDevice.Background.GradientEndColor = pRefMeter.Background.GradientEndColor

    End Sub


    Private Sub lstAnimation_ItemCheck(sender As Object, e As ItemCheckEventArgs)

    End Sub

    Private Sub lstAnimation_MouseClick(sender As Object, e As MouseEventArgs)

    End Sub

    Private Sub lstAnimation_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved

    End Sub

    Private Sub MnuScreen_Animation_Opening(sender As Object, e As CancelEventArgs) Handles MnuScreen_Animation.Opening

    End Sub

    Private Sub VbWidgetWin1_DragLeave(sender As Object, e As EventArgs) Handles VbWidgetWin1.DragLeave

    End Sub

    Private Sub VbWidgetWin1_LocationChanged(sender As Object, e As EventArgs) Handles VbWidgetWin1.LocationChanged

    End Sub

    Private Sub VbWidgetWin1_MouseHoverWidgetEvent(sender As Object, e As GraphicsServer.GSNet.Widgets.WidgetMouseEventArgs) Handles VbWidgetWin1.MouseHoverWidgetEvent

    End Sub

    Private Sub VbWidgetWin1_MouseMoveWidgetEvent(sender As Object, e As GraphicsServer.GSNet.Widgets.WidgetMouseEventArgs) Handles VbWidgetWin1.MouseMoveWidgetEvent

    End Sub

    Private Sub MnuMovable_Click(sender As Object, e As EventArgs) Handles MnuMovable.Click

        ' The first device in DeviceList decides for all of them: if it is movable, every object
        ' is made fixed, otherwise every object becomes movable. This needs at least one device,
        ' because Item(0) on an empty list throws.
        Dim obj As Object = VbWidgetWin1.Widget.DeviceList.Item(0)

        If (CBool(obj.IsMovable)) Then

            VbWidgetWin1.Widget.SetAllObjectsIsMovable(False)
            ' The menu check mirrors the state just applied, not the state read from the first
            ' device.
            MnuMovable.Checked = False

        Else

            VbWidgetWin1.Widget.SetAllObjectsIsMovable(True)
            MnuMovable.Checked = True

        End If


    End Sub

    Private Sub MnuAjusteObjeto_Click(sender As Object, e As EventArgs) Handles MnuAjusteObjeto.Click

        ' Works like MnuMovable_Click for resizing: the first device's IsResizable flag is
        ' inverted and applied to every object, and the menu check follows the new state.
        Dim obj As Object = VbWidgetWin1.Widget.DeviceList.Item(0)

        If (CBool(obj.IsResizable)) Then

            VbWidgetWin1.Widget.SetAllObjectsIsResizable(False)
            MnuAjusteObjeto.Checked = False

        Else

            VbWidgetWin1.Widget.SetAllObjectsIsResizable(True)
            MnuAjusteObjeto.Checked = True

        End If


    End Sub

#End Region

End Class
