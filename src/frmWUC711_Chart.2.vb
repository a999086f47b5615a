Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    Private WithEvents NButton1 As Nevron.UI.WinForm.Controls.NButton

    ''' <summary>
    ''' Sets the main window as MDI parent and shows it, then runs Initialize before the chart tools
    ''' exist.
    ''' </summary>
    Sub New()

        ' NOTA: Solo es necesaria para el Diseñador de Windows Forms
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        MdiParent = frmMain
        ' frmMain is the form's default instance, so this shows the same main window assigned as
        ' parent above.
        frmMain.Show()
        ' Runs while m_DataCursorTool and m_DataZoomTool are still Nothing, so it cannot use them.
        Initialize()
        ' "HH" is the 24-hour clock: 13:05:09 shows as 13:05:09. Both labels
        ' start with the same time.
        Me.lblTimeInicial.Text = Format(DateTime.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(DateTime.Now, "HH:mm:ss")

        m_DataCursorTool = New Nevron.Chart.WinForm.NDataCursorTool()
        m_DataZoomTool = New Nevron.Chart.WinForm.NDataZoomTool()

    End Sub

    ''' <summary>
    ''' Field initializers run before the constructor body, so these cursors already exist when
    ''' Initialize runs.
    ''' </summary>
    Private horzAxisCursor As New Nevron.Chart.NAxisCursor
    Private vertAxisCursor As New Nevron.Chart.NAxisCursor

End Class
