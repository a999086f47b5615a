Imports System.Data.OleDb
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Docking
Imports Nevron.UI.WinForm.Controls.Docking
Imports Nevron.UI.WinForm.Panels
Imports DataCursorChangedEventArgs = Nevron.Chart.WinForm.DataCursorChangedEventArgs

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

#Region "Variables"


    ''' <summary>
    ''' Field initializers run before the constructor body, so these cursors already exist when
    ''' Initialize is called, unlike the tools below.
    ''' </summary>
    Dim horzAxisCursor As New NAxisCursor
    Dim vertAxisCursor As New NAxisCursor


#End Region

#Region "Funciones AUX"

    ''' <summary>
    ''' Makes the form an MDI child of frmMain and stamps both time labels with the moment it was
    ''' built.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' The MdiParent assignment above needs frmMain to be an MDI container, or Windows Forms
        ' throws an ArgumentException.
        frmMain.Show()
        Call Initialize()
        ' Start and end get the same moment here. "HH" is the 24-hour clock, so
        ' 14:05:09 shows as 14:05:09.
        lblTimeInicial.Text = Format(DateTime.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(DateTime.Now, "HH:mm:ss")
        ' The two tools are created only after Initialize returns, so while Initialize runs,
        ' m_DataCursorTool and m_DataZoomTool are still Nothing.
        m_DataCursorTool = New NDataCursorTool()
        m_DataZoomTool = New NDataZoomTool()
    End Sub

#End Region
End Class
