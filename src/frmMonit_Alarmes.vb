' Declares the disposal override and the fields of a Windows Forms class: five group boxes, each
' paired with a VBWidgetWin widget, two buttons, needle and scale-device references, a stop flag
' and two widget arrays. WithEvents lets Handles clauses bind to these controls' events.
Imports GraphicsServer.GSNet.Widgets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, not from the finalizer, and
        ' only when the container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on both paths, so its window is freed even when components is
        ' Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents gbAlarme2Canal15 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C15 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal14 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C14 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal13 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C13 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal12 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C12 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal11 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C11 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdForceRele2 As System.Windows.Forms.Button

    'Criando um array de labels para acessar os leds
    Dim capturedNeedle As NeedleBase
    Dim capturedDevice As ScaleDeviceBase
    Dim needleToUse As MeterNeedle
    Dim fblnStop As Boolean

    ''' <summary>
    ''' Both arrays are Nothing until assigned, so indexing either one before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim sArrayLedAlarme1() As VBWidgetWin
    Dim sArrayLedAlarme2() As VBWidgetWin

End Class
