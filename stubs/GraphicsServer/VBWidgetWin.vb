' Stand-in for the GraphicsServer.GSNet widget control (GraphicsServer.GSNet.Widgets.VBWidgetWin). A renderer
' is not rebuilt: this plain UserControl keeps the Widget the code fills and reads back, draws its devices
' plainly, selects the device clicked (Widget.GetSelectedObject), lets a movable device be dragged and a
' resizable one be sized by its lower right corner unless LockWidgetObjects is set, and raises Click with
' the mouse arguments and the widget mouse events.
Imports System.ComponentModel

Namespace Global.GraphicsServer.GSNet.Widgets

    Public Class VBWidgetWin
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly mWidget As New Widget
        Private mDragStart As Point
        Private mDragDevice As DeviceBase
        Private mDragResize As Boolean
        Private mDragOrigin As Rectangle
        Private Const CornerSize As Integer = 8

        Public Shadows Event Click As MouseEventHandler
        Public Event MouseHoverWidgetEvent(ByVal sender As Object, ByVal e As WidgetMouseEventArgs)
        Public Event MouseMoveWidgetEvent(ByVal sender As Object, ByVal e As WidgetMouseEventArgs)

        Public Sub New()
            mWidget.Host = Me
            DoubleBuffered = True
        End Sub

        Public ReadOnly Property Widget As Widget
            Get
                Return mWidget
            End Get
        End Property

        Public Property EnableCopyButton As Boolean
        Public Property EnablePrintButton As Boolean
        Public Property EnableSaveButton As Boolean
        Public Property EnableDesignTimeDragResize As Boolean
        Public Property LockWidgetObjects As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            mWidget.Draw(e.Graphics, ClientRectangle)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim d As DeviceBase = mWidget.DeviceAt(e.Location)
            mWidget.SelectedDevice = d
            mDragDevice = Nothing
            If d Is Nothing OrElse LockWidgetObjects OrElse e.Button <> MouseButtons.Left Then Exit Sub
            Dim b As Rectangle = d.Bounds()
            mDragResize = d.IsResizable AndAlso e.X >= b.Right - CornerSize AndAlso e.Y >= b.Bottom - CornerSize
            If mDragResize OrElse d.IsMovable Then
                mDragDevice = d
                mDragStart = e.Location
                mDragOrigin = b
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If mDragDevice IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                Dim dx As Integer = e.X - mDragStart.X, dy As Integer = e.Y - mDragStart.Y
                If mDragResize Then
                    mDragDevice.Size = New Size(Math.Max(10, mDragOrigin.Width + dx), Math.Max(10, mDragOrigin.Height + dy))
                Else
                    mDragDevice.Location = New Point(mDragOrigin.X + dx, mDragOrigin.Y + dy)
                End If
            End If
            RaiseEvent MouseMoveWidgetEvent(Me, New WidgetMouseEventArgs(e))
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            mDragDevice = Nothing
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            RaiseEvent Click(Me, e)
        End Sub

        Protected Overrides Sub OnMouseHover(ByVal e As EventArgs)
            MyBase.OnMouseHover(e)
            Dim p As Point = PointToClient(Control.MousePosition)
            RaiseEvent MouseHoverWidgetEvent(Me, New WidgetMouseEventArgs(New MouseEventArgs(MouseButtons.None, 0, p.X, p.Y, 0)))
        End Sub
    End Class

End Namespace
