' Hosts a widget window of instrument devices (meters, thermometers, gauges, stop lights and
' sliders) as a child of frmMain, and links each device to a row in TelaControleDef. A right click
' shows a context menu whose check marks follow the selected device's movable and resizable flags.
' The properties item turns the selected device into a type code, instance and screen index in the
' shared gstrucSelectedControl, then opens frmScreenMenu. On closing, the position and size of
' every visible device are written back to TelaControleDef under the same three keys. The screen
' index is the last underscore-separated part of the form's Name, and the instance is the last
' part of the device's name.
Option Compare Text
Imports GraphicsServer.GSNet.Widgets
Imports GraphicsServer.GSNet
Imports Microsoft.VisualBasic.FileIO
Imports MathNet.Numerics.LinearAlgebra
Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MnuScreen_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuObjectPropriety As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents VbWidgetWin1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents MnuMovable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAjusteObjeto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageListBoxControl1 As DevExpress.XtraEditors.ImageListBoxControl

    ''' <summary>
    ''' Offset subtracted from the client-space drop point in frmScreen_DragDrop, so a dropped
    ''' widget's Location is the cursor position minus this point.
    ''' </summary>
    Private DragPoint As Point
    Public fintIndex As Integer = 0

    Private Sub VbWidgetWin1_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs)

    End Sub

    Private Sub VbWidgetWin1_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VbWidgetWin1.Click
        ' Late-bound call through sender, so it resolves at run time. It returns Nothing when the
        ' click hit no device.
        Dim objReturn As Object = sender.Widget.GetSelectedObject
        Dim objDevice As Object
        Dim ptMenu As Point

        ' A right click attaches the menu to the widget window and shows it at the click point,
        ' which is in widget coordinates. Both branches make every menu item visible first.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Sub_HabilitaDesabilitaMenuPopUp(True)
            VbWidgetWin1.ContextMenuStrip = MnuScreen_Animation
            VbWidgetWin1.ContextMenuStrip.Visible = True
            VbWidgetWin1.ContextMenuStrip.Visible = True
            ptMenu.X = e.X
            ptMenu.Y = e.Y
            VbWidgetWin1.ContextMenuStrip.Show(VbWidgetWin1, ptMenu)
        Else
            Sub_HabilitaDesabilitaMenuPopUp(True)
        End If

        ' The check marks show the clicked device; with no selection they stay as they are.
        If IsNothing(objReturn) Then Exit Sub
        objDevice = objReturn
        ' The check marks copy the device's own IsMovable and IsResizable flags, so the menu shows
        ' the state of the device just clicked.
        If objDevice.IsMovable Then
            MnuMovable.Checked = True
        Else
            MnuMovable.Checked = False
        End If
        If objDevice.IsResizable Then
            MnuAjusteObjeto.Checked = True
        Else
            MnuAjusteObjeto.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the context menu. All shown callers pass True, so every item
    ''' is shown.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim intIndex As Integer = 0
        For intIndex = 0 To MnuScreen_Animation.Items.Count - 1
            MnuScreen_Animation.Items(intIndex).Visible = pblnControl
        Next
    End Sub

    ''' <summary>
    ''' For a meter, reads the equipment's 'OUT' value and moves the first needle to it. The gauge,
    ''' slider and stop light branches only cast the object.
    ''' </summary>
    Private Sub VbWidgetWin1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        Dim objReturn As Object = sender.Widget.GetSelectedObject

        If Not IsNothing(objReturn) Then
            If objReturn.GetDeviceType = DeviceType.Meter Then
                Dim objMeter As GraphicsServer.GSNet.Widgets.Meter = objReturn
                Dim objNeedle As GraphicsServer.GSNet.Widgets.NeedleBase = objMeter.NeedleList(0)
                ' Closing brackets are stripped so the equipment name stays inside the [ ]
                ' delimiters. For example, "Pump]1" gives the table [Pump1_Modbus].
                Dim strSQL As String = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] WHERE Mnemonico = 'OUT' ;"
                Dim sngValue As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                ' A result of -1 is shown as 0 on the needle.
                If sngValue = -1 Then sngValue = 0
                objNeedle.Value = sngValue
            ElseIf objReturn.GetDeviceType = DeviceType.Gauge Then
                Dim objGauge As GraphicsServer.GSNet.Widgets.Gauge = objReturn
            ElseIf objReturn.GetDeviceType = DeviceType.Slider Then
                Dim objSlider As GraphicsServer.GSNet.Widgets.Slider = objReturn
            ElseIf objReturn.GetDeviceType = DeviceType.StopLight Then
                Dim objStopLight As GraphicsServer.GSNet.Widgets.StopLight = objReturn
            End If
        End If
    End Sub

    Private Sub VbWidgetWin1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub frmScreen_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' The dragged object is looked up by the widget window's runtime type, the same type that
        ' frmScreen_DragEnter accepts.
        Dim objWidget As GraphicsServer.GSNet.Widgets.VBWidgetWin = e.Data.GetData(VbWidgetWin1.GetType)
        Dim ptDrop As New Point(e.X, e.Y)
        ' e.X and e.Y are screen coordinates. With the form's client origin at screen (100,50), a
        ' drop at (300,200) becomes (200,150) before DragPoint is subtracted.
        ptDrop = Me.PointToClient(ptDrop)
        ptDrop.Offset(-DragPoint.X, -DragPoint.Y)
        objWidget.Location = ptDrop
        Me.Text = "You drop the red portal."
    End Sub

    Private Sub frmScreen_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only data of the widget window type gets the Move effect. Any other data keeps the
        ' default effect, so no drop follows.
        If e.Data.GetDataPresent(VbWidgetWin1.GetType) Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Public Sub New()

        InitializeComponent()
        ' MdiParent and frmMain.Show run after InitializeComponent, so the designer controls exist
        ' before the child is attached. The language update comes after Sub_ShowControls.
        MdiParent = frmMain
        frmMain.Show()
        Sub_ShowControls()
        sub_UpdateLanguage_frmScreen()

    End Sub

    Public Sub sub_UpdateLanguage_frmScreen()
        Try
            ' Each caption is a string id plus the gintLanguage offset. Any exception is
            ' swallowed, so the captions already set on the items stay.
            MnuObjectPropriety.Text = GetStrings(625 + gintLanguage)
            MnuDeletar.Text = GetStrings(626 + gintLanguage)
            MnuMovable.Text = GetStrings(627 + gintLanguage)
            MnuAjusteObjeto.Text = GetStrings(628 + gintLanguage)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub frmScreen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Saves the device layout to TelaControleDef before the form goes away, so positions
        ' changed on screen persist.
        Sub_UpdateLocation()

    End Sub


    Private Sub frmScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub


    Private Sub VbWidgetWin1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmScreen_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Sub_HabilitaDesabilitaMenuPopUp(True)
        Else
            Sub_HabilitaDesabilitaMenuPopUp(True)
        End If
        ' Attaching the strip to the form lets WinForms show it on later right clicks on the
        ' form's surface.
        Me.ContextMenuStrip = MnuScreen_Animation
    End Sub

    Private Sub MnuObjectPropriety_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuObjectPropriety.Click

        Dim objReturn As Object
        Try
            ' A failure while reading the selection is treated as no selection, so the dialog does
            ' not open.
            objReturn = VbWidgetWin1.Widget.GetSelectedObject
        Catch ex As Exception
            objReturn = Nothing
        End Try
        Dim strControl() As String
        ' The screen index is the last part of the form's Name. For example, "frmScreen_2" gives
        ' Tela 2.
        Dim stSplit() As String = Me.Name.Split("_")

        If Not IsNothing(objReturn) Then
            If objReturn.GetDeviceType = DeviceType.Meter Then
                Dim objMeter As GraphicsServer.GSNet.Widgets.Meter
                objMeter = objReturn
                ' A meter's name needs at least two parts: the second part picks the kind and the
                ' last part gives the instance. For example, "M_S01_3" gives type 1 (Status) and
                ' instance 3.
                strControl = objMeter.DeviceName.Split("_")

                'Se o nome do texo começar com S = Status 
                If strControl(1).StartsWith("S") Then
                    'Status
                    gstrucSelectedControl.sintTipoControl = 1
                Else
                    'Alarme
                    gstrucSelectedControl.sintTipoControl = 2
                End If
                ' The last name part is assigned straight into the instance field, so it is
                ' expected to be numeric.
                gstrucSelectedControl.sintInstancia = strControl(strControl.GetUpperBound(0))
                gstrucSelectedControl.Tela = stSplit(stSplit.GetUpperBound(0))
            ElseIf objReturn.GetDeviceType = DeviceType.Thermometer Then
                Dim objThermometer As GraphicsServer.GSNet.Widgets.Thermometer
                objThermometer = objReturn
                strControl = objThermometer.DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = strControl(strControl.GetUpperBound(0))
                ' Type codes used here and in Sub_UpdateLocation: 1 Status meter, 2 Alarm meter, 3
                ' thermometer, 4 gauge, 5 stop light.
                gstrucSelectedControl.sintTipoControl = 3
                gstrucSelectedControl.Tela = stSplit(stSplit.GetUpperBound(0))
            ElseIf objReturn.GetDeviceType = DeviceType.Gauge Then
                Dim objGauge As GraphicsServer.GSNet.Widgets.Gauge
                objGauge = objReturn
                strControl = objGauge.DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = strControl(strControl.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 4
                gstrucSelectedControl.Tela = stSplit(stSplit.GetUpperBound(0))
            ElseIf objReturn.GetDeviceType = DeviceType.StopLight Then
                Dim objStopLight As GraphicsServer.GSNet.Widgets.StopLight
                objStopLight = objReturn
                strControl = objStopLight.DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = strControl(strControl.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 5
                gstrucSelectedControl.Tela = stSplit(stSplit.GetUpperBound(0))
            ElseIf objReturn.GetDeviceType = DeviceType.Slider Then
                Dim objSlider As GraphicsServer.GSNet.Widgets.Slider
                objSlider = objReturn
                Exit Sub

            End If
            ' The dialog opens for a meter, thermometer, gauge or stop light. A slider has no kind
            ' in TelaControleDef, so it opens none rather than one for the widget selected before.
            frmScreenMenu.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Writes each visible device's position and size to its TelaControleDef row. It uses the same
    ''' name parsing and type codes as MnuObjectPropriety_Click, so a row edited through the dialog
    ''' is the one updated here.
    ''' </summary>
    Private Sub Sub_UpdateLocation()


        Dim oCurWidget As Object

        For Each oCurWidget In VbWidgetWin1.Widget.DeviceList
            Dim strControl() As String
            ' The name is split again for each device. It yields the same screen index every time.
            Dim stSplit() As String = Me.Name.Split("_")
            Dim nType As Integer = 0
            Dim nInst As Integer = 0
            Dim nTela As Integer = 0
            Dim nX As Integer = 0
            Dim nY As Integer = 0
            Dim nSizeX As Integer = 0
            Dim nSizeY As Integer = 0

            ' Hidden devices are skipped, so their stored position and size stay unchanged.
            If Not IsNothing(oCurWidget) And oCurWidget.IsVisible Then
                If oCurWidget.GetDeviceType = DeviceType.Meter Then
                    Dim objMeter As GraphicsServer.GSNet.Widgets.Meter
                    objMeter = oCurWidget
                    strControl = objMeter.DeviceName.Split("_")

                    ' The same rule as the properties menu: a second name part starting with "S"
                    ' gives type 1, and anything else gives type 2.
                    If strControl(1).StartsWith("S") Then
                        'Status
                        nType = 1
                    Else
                        'Alarme
                        nType = 2
                    End If

                    nInst = strControl(strControl.GetUpperBound(0))
                    nTela = stSplit(stSplit.GetUpperBound(0))
                    nX = objMeter.Location.X
                    nY = objMeter.Location.Y
                    nSizeX = objMeter.Size.Width
                    nSizeY = objMeter.Size.Height
                ElseIf oCurWidget.GetDeviceType = DeviceType.Thermometer Then
                    Dim objThermometer As GraphicsServer.GSNet.Widgets.Thermometer
                    objThermometer = oCurWidget
                    strControl = objThermometer.DeviceName.Split("_")
                    nInst = strControl(strControl.GetUpperBound(0))
                    nType = 3
                    nTela = stSplit(stSplit.GetUpperBound(0))
                    nX = objThermometer.Location.X
                    nY = objThermometer.Location.Y
                    nSizeX = objThermometer.Size.Width
                    nSizeY = objThermometer.Size.Height
                ElseIf oCurWidget.GetDeviceType = DeviceType.Gauge Then
                    Dim objGauge As GraphicsServer.GSNet.Widgets.Gauge
                    objGauge = oCurWidget
                    strControl = objGauge.DeviceName.Split("_")
                    nInst = strControl(strControl.GetUpperBound(0))
                    nType = 4
                    nTela = stSplit(stSplit.GetUpperBound(0))
                    nX = objGauge.Location.X
                    nY = objGauge.Location.Y
                    nSizeX = objGauge.Size.Width
                    nSizeY = objGauge.Size.Height
                ElseIf oCurWidget.GetDeviceType = DeviceType.StopLight Then
                    Dim objStopLight As GraphicsServer.GSNet.Widgets.StopLight
                    objStopLight = oCurWidget
                    strControl = objStopLight.DeviceName.Split("_")
                    nInst = strControl(strControl.GetUpperBound(0))
                    nType = 5
                    nTela = stSplit(stSplit.GetUpperBound(0))
                    nX = objStopLight.Location.X
                    nY = objStopLight.Location.Y
                    nSizeX = objStopLight.Size.Width
                    nSizeY = objStopLight.Size.Height
                ElseIf oCurWidget.GetDeviceType = DeviceType.Slider Then
                    Dim objSlider As GraphicsServer.GSNet.Widgets.Slider
                    ' A slider leaves every value at 0, so the UPDATE below runs with Tipo 0,
                    ' Instancia 0 and IndiceTela 0.
                    objSlider = oCurWidget


                End If

                ' The numbers are concatenated into the SQL text. For example, a gauge "G_7" at
                ' (40,60), sized 120x80 on screen 2, updates the row where IndiceTela = 2, Tipo =
                ' 4 and Instancia = 7.
                gdbTrab.Execute("UPDATE TelaControleDef SET X = " & nX & " , Y = " & nY & ", SizeX = " & nSizeX & " , SizeY = " & nSizeY & "  WHERE  IndiceTela = " & nTela & " AND Tipo = " & nType & " AND Instancia = " & nInst & " ; ")

            End If
        Next
    End Sub

End Class
