' Disposes the form, releasing its designer-held components only on explicit disposal, then hands
' off to the base Form.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so base disposal still runs if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
