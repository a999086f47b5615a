Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports VB=Microsoft.VisualBasic
Imports MTGSLib
Imports System.Timers
Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The axis cursors are built by the field initializers before the constructor body runs, so
    ''' they already exist when Initialize is called.
    ''' </summary>
    Private horzAxisCursor As New NAxisCursor()
    Private vertAxisCursor As New NAxisCursor()

    ''' <summary>
    ''' Builds the designer controls first, then attaches the form to frmMain before the remaining
    ''' setup.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Assigning MdiParent throws unless frmMain is an MDI container, so that form must keep
        ' IsMdiContainer set.
        Me.MdiParent = frmMain ' must be declared, otherwise child form will hide when parent form losing focus 
        frmMain.Show()
        Initialize()

        ' "HH" is the 24-hour clock, so 13:05:09 shows as 13:05:09. Both
        ' labels start with the same moment.
        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        m_DataCursorTool = New NDataCursorTool()
        m_DataZoomTool = New NDataZoomTool()
    End Sub
End Class
