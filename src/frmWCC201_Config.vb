' Declares, as one part of the partial form class frmWCC201_Config, the control fields for this
' form: numeric inputs for values A2 through A16, tab pages, buttons, radio buttons and two
' GraphicsServer widgets. The DesignerGenerated attribute marks these declarations as owned by the
' Windows Forms designer, so hand edits here may be lost when the designer regenerates the file.
' Every control field is Friend WithEvents, so methods elsewhere in the class can handle their
' events through Handles clauses. The Imports apply to this file only.
Imports Garravel.ModuloPrincipal
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Math
Imports MathNet.Numerics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for the form's non-control components. Disposing the container disposes every
    ''' component added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each NumericUpDown is declared WithEvents, assigning a different instance to one of
    ''' these fields detaches any Handles-bound handlers from the old control and attaches them to
    ''' the new one.
    ''' </summary>
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA2PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA3PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA4PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA5PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA6PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA7PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA8PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA9PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA10PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA11PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA12PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA13PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA14PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA15PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA16PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label103 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend access lets any code in the same assembly read or set these controls, not only code
    ''' inside this form.
    ''' </summary>
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents nUDPesoInstavel As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabTara As System.Windows.Forms.TabPage
    Friend WithEvents cmdEnviarResetPeso As System.Windows.Forms.Button
    ''' <summary>
    ''' VbWidgetWin1 and VbStatusBalTarada come from GraphicsServer.GSNet, not Windows Forms. This
    ''' form needs that library referenced to build and load.
    ''' </summary>
    Friend WithEvents VbWidgetWin1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdEnviarTara As System.Windows.Forms.Button
    ''' <summary>
    ''' VbStatusBalTarada has the same VBWidgetWin type as VbWidgetWin1, so the library requirement
    ''' noted above applies to it too.
    ''' </summary>
    Friend WithEvents VbStatusBalTarada As GraphicsServer.GSNet.Widgets.VBWidgetWin
    ''' <summary>
    ''' Like every field here, this tab page is Nothing until the form's initialization code assigns
    ''' it, so reading it before then fails.
    ''' </summary>
    Friend WithEvents tabAmostragem As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Same rule as the temperature units: 18 and 16 bits exclude each other only while both sit in
    ''' the same parent.
    ''' </summary>
    Friend WithEvents opt18bits As System.Windows.Forms.RadioButton
    Friend WithEvents opt16bits As System.Windows.Forms.RadioButton

End Class
