Option Strict Off
Option Explicit On
Imports MTGCComboBox
Imports GraphicsServer.GSNet.SeriesData.OleDBDataProvider
Imports GraphicsServer.GSNet.SeriesData
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVBChart
  Inherits System.Windows.Forms.Form

  'Required by the Windows Form Designer


  'usadas para ler o banco de dados msaccess
  'When use timer could not call proc follow all of datas are available so,

  'Series to be used

  'Last position of access to the data

  'Zoom & Pan in real time

  'Tooltip variables

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Managed components are released only on an explicit Dispose call; on the finalizer path they
    ' may already be finalized. The designer leaves components as Nothing when the form has no
    ' non-visual components, so the Nothing check is needed.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    ' The base call runs on both paths, so the window handle and child controls are still released
    ' when components is Nothing or disposing is False.
    MyBase.Dispose(disposing)
  End Sub
End Class
