' Chart form that opens as an MDI child of the main form, runs its own initialization, sets both
' time labels to the current time, and creates fresh data cursor and zoom tools.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls

Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

    Private WithEvents NButton1 As NButton

    Dim horzAxisCursor As NAxisCursor = New NAxisCursor()
    Dim vertAxisCursor As NAxisCursor = New NAxisCursor()

#Region "Form - Load / Init"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The form is attached to the main form as its MDI child, and the main form is then shown.
        Me.MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
        ' Add any initialization after the InitializeComponent() call.
        Me.Initialize()
        ' Both labels start at the same 24-hour clock time, e.g. 14:05:09.
        Me.lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")
        m_DataCursorTool = New NDataCursorTool
        m_DataZoomTool = New NDataZoomTool
    End Sub

#End Region
End Class
