Imports GraphicsServer.GSNet.Widgets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'indicação alarme1

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when no container was created, hence the check; when disposing is
        ' False the call comes from the finalizer, so other managed objects may already be
        ' finalized and must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base form can release its window handle and its child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
