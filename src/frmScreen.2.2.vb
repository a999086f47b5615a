' Manages a form that hosts the VbWidgetWin1 widget window and its meters, thermometers, gauges,
' stop lights and sliders. Mouse clicks open the MnuScreen_Animation popup and mirror the selected
' device's movable and resizable flags in its check marks. The properties item turns the selected
' device into an entry in the shared gstrucSelectedControl and opens frmScreenMenu. Closing the
' form writes each visible device's position and size to TelaControleDef. Both paths derive their
' keys the same way: the device name split on "_" gives the type and instance, and the form name
' split on "_" gives the screen index.
Imports GraphicsServer.GSNet.Widgets

Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

    Private Sub VbWidgetWin1_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs)

    End Sub

    ''' <summary>
    ''' Shows the popup at the cursor on a right click, then syncs the Movable and Adjust check
    ''' marks with whatever device the widget reports as selected.
    ''' </summary>
    Private Sub VbWidgetWin1_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VbWidgetWin1.Click
        Dim ctrSelected As Object

        Dim pntMouseLocation As Point


        ' sender is used late-bound, so this needs a sender that exposes Widget.GetSelectedObject;
        ' the result may be Nothing when no device is selected.
        ctrSelected = sender.Widget.GetSelectedObject

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Sub_HabilitaDesabilitaMenuPopUp(True)


            Me.VbWidgetWin1.ContextMenuStrip = Me.MnuScreen_Animation

            VbWidgetWin1.ContextMenuStrip.Visible = True

            Me.VbWidgetWin1.ContextMenuStrip.Visible = True
            ' e.X and e.Y are relative to VbWidgetWin1, which is why Show takes the widget window
            ' as the reference control.
            pntMouseLocation.X = e.X
            pntMouseLocation.Y = e.Y
            VbWidgetWin1.ContextMenuStrip.Show(Me.VbWidgetWin1, pntMouseLocation)

        Else
            ' Whichever button is pressed, every item is made visible again, so the menu opens
            ' complete on its next use.
            Sub_HabilitaDesabilitaMenuPopUp(True)
        End If

        ' The Movable and Adjust check marks show the flags of the selected device, if any.
        Dim device As Object = ctrSelected

        ' With no selection, the check marks keep the state left by the previous click.
        If Not IsNothing(device) Then
            If device.IsMovable Then
                MnuMovable.Checked = True
            Else
                MnuMovable.Checked = False
            End If
            If device.IsResizable Then
                MnuAjusteObjeto.Checked = True
            Else
                MnuAjusteObjeto.Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets Visible on each item of MnuScreen_Animation to the flag; every caller in this class
    ''' passes True.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim intCont As Integer = 0

        For intCont = 0 To Me.MnuScreen_Animation.Items.Count - 1

            Me.MnuScreen_Animation.Items(intCont).Visible = pblnControl
        Next

    End Sub


    Private Sub VbWidgetWin1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim i As Integer = 0
        Dim equipName As String = ""


        ' equipName goes through Sub_GetIDandNomeEqui before it is used to build the Modbus table
        ' name below.
        Sub_GetIDandNomeEqui(i, equipName)
        Dim ctrSelected As Object = sender.Widget.GetSelectedObject
        If Not IsNothing(ctrSelected) Then

            ' Only device type 65 reacts. The device is cast to Meter, and a stored value is
            ' loaded into its first needle.
            If ctrSelected.GetDeviceType = 65 Then
                Dim Instuction As GraphicsServer.GSNet.Widgets.NeedleBase
                Dim Syntax As String
                Dim Value As Single
                With CType(ctrSelected, Meter)
                    Instuction = .NeedleList(0)
                    ' The table name is the equipment name plus "_Modbus". For example, equipName
                    ' "P1" queries [P1_Modbus] for the row whose Mnemonico is 'OUT'.
                    Syntax = "SELECT * FROM [" & equipName & "_Modbus] WHERE Mnemonico = 'OUT' ;"
                    Value = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", Syntax, "Mnemonico")

                    ' A lookup result of -1 is treated as no value, so the needle shows 0.
                    If Value = -1 Then
                        Value = 0
                    End If

                End With
                Instuction.Value = Value

            ElseIf ctrSelected.GetDeviceType = 50 Then
                Dim myGauge As Gauge
                myGauge = ctrSelected

            ElseIf ctrSelected.GetDeviceType = 75 Then
                Dim sliderCtl As Slider
                sliderCtl = ctrSelected
            ElseIf ctrSelected.GetDeviceType = 85 Then
                Dim stopLightCtl As StopLight
                stopLightCtl = ctrSelected

            End If
        End If

    End Sub


    Private Sub VbWidgetWin1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)



    End Sub

    ''' <summary>
    ''' Moves the dragged widget window to the drop point, shifted by DragPoint.
    ''' </summary>
    Private Sub frmScreen_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' A widget window was dropped on the form.

        ' Get a reference to the widget window that was dragged.
        Dim dbc As VBWidgetWin = CType(e.Data.GetData(VbWidgetWin1.GetType), VBWidgetWin)

        ' So now lets set the location of this thing to where it was dropped - as
        ' determined by the DragEventArgs' X/Y Coordinate properites.
        Dim pt As New System.Drawing.Point(e.X, e.Y)

        ' Translate to client coordinates...
        pt = Me.PointToClient(pt)

        ' The screen point has already become a client point; DragPoint is then subtracted. For
        ' example, a drop at client (200,150) with DragPoint (10,5) places the window at
        ' (190,145).
        pt.Offset(-DragPoint.X, -DragPoint.Y)

        'And now, put it in the place it belongs!
        dbc.Location = pt

        Me.Text = "You drop the red portal."
    End Sub

    ''' <summary>
    ''' Data of any other type leaves Effect at its default of none, so the drop is refused and
    ''' DragDrop is not raised.
    ''' </summary>
    Private Sub frmScreen_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only accept data of the widget window's type.
        If e.Data.GetDataPresent(VbWidgetWin1.GetType) = True Then

            ' Setting the Effect to DragDropEffects.Move
            ' makes the cursor show that a drop is allowed.
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
        Sub_ShowControls()

        sub_UpdateLanguage_frmScreen()
    End Sub

    ''' <summary>
    ''' Loads the four popup item texts for the current language.
    ''' </summary>
    Sub sub_UpdateLanguage_frmScreen()

        'Se o titulo for encontrado na lista
        Try
            ' Each text index is a fixed base plus gintLanguage, so one language value shifts all
            ' four lookups together. If a lookup throws, the items after it keep their designer
            ' texts.
            MnuObjectPropriety.Text = GetStrings(625 + gintLanguage)
            MnuDeletar.Text = GetStrings(626 + gintLanguage)
            MnuMovable.Text = GetStrings(627 + gintLanguage)
            MnuAjusteObjeto.Text = GetStrings(628 + gintLanguage)
        Catch ex As Exception
            'Não tem formulario interno
        End Try

    End Sub
    ''' <summary>
    ''' Saves device positions before the form goes away; this is the only caller of
    ''' Sub_UpdateLocation shown here.
    ''' </summary>
    Private Sub frmScreen_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Sub_UpdateLocation()
    End Sub

    Private Sub frmScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub VbWidgetWin1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub




    ''' <summary>
    ''' Both branches make every item visible. Attaching MnuScreen_Animation as the form's
    ''' ContextMenuStrip lets Windows Forms open it on right clicks over the form itself.
    ''' </summary>
    Private Sub frmScreen_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Sub_HabilitaDesabilitaMenuPopUp(True)


        Else


            Sub_HabilitaDesabilitaMenuPopUp(True)

        End If

        Me.ContextMenuStrip = MnuScreen_Animation

    End Sub

    ''' <summary>
    ''' Records which device is selected in gstrucSelectedControl and opens frmScreenMenu modally so
    ''' that device can be edited.
    ''' </summary>
    Private Sub MnuObjectPropriety_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuObjectPropriety.Click

        Dim ctrSelected As Object
        Dim nomeTemp() As String
        Dim nomeTela() As String

        ' A failing selection lookup is treated like no selection, so the handler then does
        ' nothing.
        Try
            ctrSelected = VbWidgetWin1.Widget.GetSelectedObject
        Catch ex As Exception
            ctrSelected = Nothing
        End Try

        ' The last "_" part of the form name is the screen index. For example, a form named
        ' "frmScreen_3" gives Tela "3".
        nomeTela = Me.Name.Split("_")

        If Not IsNothing(ctrSelected) Then

            If ctrSelected.GetDeviceType = 65 Then

                nomeTemp = CType(ctrSelected, Meter).DeviceName.Split("_")

                ' Meter names need at least one "_". For example, "M_S1_4" has "S1" as its second
                ' part, which starts with "S", so the type is 1 and the instance is 4. "M_P2_4"
                ' would give type 2.
                If nomeTemp(1).StartsWith("S") Then
                    gstrucSelectedControl.sintTipoControl = 1
                Else
                    gstrucSelectedControl.sintTipoControl = 2

                End If

                ' The last name part is converted to the numeric instance implicitly, so it must
                ' hold digits.
                gstrucSelectedControl.sintInstancia = nomeTemp(nomeTemp.GetUpperBound(0))
                gstrucSelectedControl.Tela = nomeTela(nomeTela.GetUpperBound(0))


            ElseIf ctrSelected.GetDeviceType = 100 Then

                nomeTemp = CType(ctrSelected, Thermometer).DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = nomeTemp(nomeTemp.GetUpperBound(0))
                ' Thermometers, gauges and stop lights get fixed type codes 3, 4 and 5. These
                ' match the Tipo values that Sub_UpdateLocation writes.
                gstrucSelectedControl.sintTipoControl = 3
                gstrucSelectedControl.Tela = nomeTela(nomeTela.GetUpperBound(0))

            ElseIf ctrSelected.GetDeviceType = 50 Then

                nomeTemp = CType(ctrSelected, Gauge).DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = nomeTemp(nomeTemp.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 4
                gstrucSelectedControl.Tela = nomeTela(nomeTela.GetUpperBound(0))

            ElseIf ctrSelected.GetDeviceType = 85 Then

                nomeTemp = CType(ctrSelected, StopLight).DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = nomeTemp(nomeTemp.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 5
                gstrucSelectedControl.Tela = nomeTela(nomeTela.GetUpperBound(0))

            ElseIf ctrSelected.GetDeviceType = 75 Then

                Dim sliderCtl As Slider
                sliderCtl = ctrSelected
                ' Sliders leave the handler without opening the dialog.
                Exit Sub
            End If

            ' A device type not listed above reaches the dialog with gstrucSelectedControl as it
            ' was before.
            frmScreenMenu.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Writes the location and size of every visible device to TelaControleDef. Each row is matched
    ''' by screen index, type code and instance, computed as in MnuObjectPropriety_Click.
    ''' </summary>
    Private Sub Sub_UpdateLocation()
        Dim Sensor As GraphicsServer.GSNet.Widgets.Meter
        Dim Thermometer As GraphicsServer.GSNet.Widgets.Thermometer
        Dim Manometer As GraphicsServer.GSNet.Widgets.Gauge
        Dim StopLight As GraphicsServer.GSNet.Widgets.StopLight
        Dim Slider As GraphicsServer.GSNet.Widgets.Slider


        Dim Tipo As Integer
        Dim nome() As String
        Dim Instancia As Integer
        Dim Tela As Integer

        Dim X As Integer
        Dim Y As Integer
        Dim sizeX As Integer
        Dim sizeY As Integer


        For Each ActualImage In VbWidgetWin1.Widget.DeviceList

            ' The form name does not change inside the loop, so every device gets the same screen
            ' index.
            nome = Me.Name.Split("_")

            ' Resetting per device keeps one device's values from carrying over to the next. A
            ' slider or any other type goes through with all values at zero.
            Tipo = 0
            Instancia = 0
            Tela = 0
            X = 0
            Y = 0
            sizeX = 0
            sizeY = 0

            ' Hidden devices are skipped, so their stored positions stay as they were.
            If Not IsNothing(ActualImage) AndAlso ActualImage.IsVisible Then 'Somente salva as localizações do que esta visível

                If ActualImage.GetDeviceType = 65 Then

                    Sensor = ActualImage

                    Dim nomeequip() As String
                    nomeequip = CType(Sensor, Meter).DeviceName.Split("_")

                    ' The same "S" prefix test as in MnuObjectPropriety_Click decides between type
                    ' 1 and type 2, so both places produce the same key.
                    If nomeequip(1).StartsWith("S") Then
                        Tipo = 1
                    Else
                        Tipo = 2
                    End If

                    Instancia = nomeequip(nomeequip.GetUpperBound(0))

                    Tela = nome(nome.GetUpperBound(0))
                    X = CType(Sensor, Meter).Location.X
                    Y = CType(Sensor, Meter).Location.Y
                    sizeX = CType(Sensor, Meter).Size.Width
                    sizeY = CType(Sensor, Meter).Size.Height

                ElseIf ActualImage.GetDeviceType = 100 Then
                    Thermometer = ActualImage

                    Dim nomeequip() As String
                    nomeequip = CType(Thermometer, Thermometer).DeviceName.Split("_")
                    Instancia = nomeequip(nomeequip.GetUpperBound(0))
                    Tipo = 3
                    Tela = nome(nome.GetUpperBound(0))
                    X = CType(Thermometer, Thermometer).Location.X
                    Y = CType(Thermometer, Thermometer).Location.Y
                    sizeX = CType(Thermometer, Thermometer).Size.Width
                    sizeY = CType(Thermometer, Thermometer).Size.Height
                ElseIf ActualImage.GetDeviceType = 50 Then

                    Manometer = ActualImage

                    Dim nomeequip() As String
                    nomeequip = CType(Manometer, Gauge).DeviceName.Split("_")
                    Instancia = nomeequip(nomeequip.GetUpperBound(0))
                    Tipo = 4
                    Tela = nome(nome.GetUpperBound(0))
                    X = CType(Manometer, Gauge).Location.X
                    Y = CType(Manometer, Gauge).Location.Y
                    sizeX = CType(Manometer, Gauge).Size.Width
                    sizeY = CType(Manometer, Gauge).Size.Height

                ElseIf ActualImage.GetDeviceType = 85 Then
                    StopLight = ActualImage

                    Dim nomeequip() As String
                    nomeequip = CType(StopLight, StopLight).DeviceName.Split("_")
                    Instancia = nomeequip(nomeequip.GetUpperBound(0))
                    Tipo = 5
                    Tela = nome(nome.GetUpperBound(0))
                    X = CType(StopLight, StopLight).Location.X
                    Y = CType(StopLight, StopLight).Location.Y
                    sizeX = CType(StopLight, StopLight).Size.Width
                    sizeY = CType(StopLight, StopLight).Size.Height
                ElseIf ActualImage.GetDeviceType = 75 Then

                    Slider = ActualImage

                End If
                ' The statement is built by concatenating the numbers into the text. One row
                ' update runs per visible device; a key that matches no row changes nothing.
                gdbTrab.Execute("UPDATE TelaControleDef SET X = " & X & " , Y = " & Y & ", SizeX = " & sizeX & " , SizeY = " & sizeY & "  WHERE  IndiceTela = " & Tela & " AND Tipo = " & Tipo & " AND Instancia = " & Instancia & " ; ")
            End If

        Next

    End Sub

End Class
