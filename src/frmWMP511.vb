' Declares the designer-managed half of a Windows Forms form. Each control is held in a Friend
' WithEvents field, so a Handles clause on any method of this partial class can bind to that
' control's events. The fields comprise three GSNet widget windows, several group boxes, radio
' buttons, text boxes, numeric up-downs and buttons, and a run of numbered labels. The four
' private fields at the end are not initialised here, so they start as Nothing and False.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMP511
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Widget windows host GSNet graphics. As with every WithEvents field, assigning a new control
    ''' moves any Handles-bound handlers from the old instance to the new one, and setting the field
    ''' to Nothing detaches them.
    ''' </summary>
    Friend WithEvents VbWidgetPVFreq As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbSPRemoto As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSPRemoto As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbSPLocal As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSPLocal As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlterarSP As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAlterarSp As System.Windows.Forms.Button
    Friend WithEvents optSPRemoto As System.Windows.Forms.RadioButton
    Friend WithEvents optSPLocal As System.Windows.Forms.RadioButton
    Friend WithEvents txtAterarParaSPLocal As System.Windows.Forms.TextBox
    Friend WithEvents txtSpan_retrans As System.Windows.Forms.TextBox
    Friend WithEvents lblSpan_retrans As System.Windows.Forms.Label
    Friend WithEvents txtZero_retrans As System.Windows.Forms.TextBox
    Friend WithEvents lblZero_retrans As System.Windows.Forms.Label
    Friend WithEvents cmdEnviar As System.Windows.Forms.Button
    Friend WithEvents gbAutManual As System.Windows.Forms.GroupBox
    Friend WithEvents optManual As System.Windows.Forms.RadioButton
    Friend WithEvents optAutomatico As System.Windows.Forms.RadioButton
    Friend WithEvents optDown As System.Windows.Forms.RadioButton
    Friend WithEvents optUp As System.Windows.Forms.RadioButton
    Friend WithEvents gbReles As System.Windows.Forms.GroupBox
    Friend WithEvents optParar As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown values are Decimal and are clamped to the control's Minimum and Maximum, which
    ''' default to 0 and 100 unless set.
    ''' </summary>
    Friend WithEvents nUDSpansAna As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDZerosAna As System.Windows.Forms.NumericUpDown
    Friend WithEvents gdbSerial As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEnviarSerial As System.Windows.Forms.Button
    Friend WithEvents nUDSerial As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' A TextBox returns an empty string rather than Nothing when it holds no text.
    ''' </summary>
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerSerial As System.Windows.Forms.Button
    Friend WithEvents infoButton As System.Windows.Forms.Button
    Friend WithEvents btnADLogger As System.Windows.Forms.Button

    ''' <summary>
    ''' These fields are not WithEvents, so no Handles clause can bind to events raised by the
    ''' objects they reference. Each stays Nothing until it is assigned.
    ''' </summary>
    Private capturedNeedle As GraphicsServer.GSNet.Widgets.NeedleBase
    Private capturedDevice As GraphicsServer.GSNet.Widgets.ScaleDeviceBase
    Private needleToUse As GraphicsServer.GSNet.Widgets.MeterNeedle
    ''' <summary>
    ''' Starts False, like any Boolean field, until code assigns it.
    ''' </summary>
    Private fblnStop As Boolean
End Class
