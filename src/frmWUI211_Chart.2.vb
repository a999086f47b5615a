' Sets up the chart form: runs the designer setup, makes it an MDI child of frmMain and shows that
' parent, runs Initialize, stamps both time labels with the current time, then creates new data
' cursor and zoom tools.
Imports VBChart ' VBchart class
Imports Nevron.GraphicsCore ' Nevron Common Graphics 
Imports Nevron.Chart.WinForm

Partial Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

#Region "Control Declarations"
#Region "Button , Checkbox , Textbox  Declarations"
    Private WithEvents NButton1 As Nevron.UI.WinForm.Controls.NButton
#End Region

#Region "Axes Cursor Declarations"
    ''' <summary>
    ''' The axis cursors are created with the form, before the constructor body runs.
    ''' </summary>
    Private horzAxisCursor As New Nevron.Chart.NAxisCursor
    Private vertAxisCursor As New Nevron.Chart.NAxisCursor
#End Region

#Region "Tools Declarations"
#End Region
#End Region

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
        Call Initialize()

        '---------------------------------------------------
        ' Actualiza las horas
        '---------------------------------------------------
        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        ' Both labels start equal, in 24-hour hours:minutes:seconds.
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        ' This constructor creates these tools but attaches them to no chart.
        m_DataCursorTool = New Nevron.Chart.WinForm.NDataCursorTool
        m_DataZoomTool = New Nevron.Chart.WinForm.NDataZoomTool
    End Sub

End Class
