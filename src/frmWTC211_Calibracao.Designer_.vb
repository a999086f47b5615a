<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form still releases its window handle and child controls
        ' even if disposing the component container throws.
        Try
            ' disposing is False when this runs from the finalizer, and then other managed objects
            ' must not be touched. components stays Nothing when the form holds no non-visual
            ' components, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                ' Only the container's components are released here. The controls are disposed by
                ' the base form through its control collection.
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
