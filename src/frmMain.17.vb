Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are disposed only when disposing is True, meaning Dispose was called
        ' in code. When the finalizer runs, disposing is False, and those objects may already have
        ' been finalized. The check for Nothing is needed because the container exists only when
        ' the designer created components that need one.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container also disposes every timer, dialog, image list and worker
            ' that was added to it. They must not be used after this point.
            components.Dispose()
        End If
        ' The base call has to run on both paths, because it releases the window handle and the
        ' form's own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer



    '-----------------------------------------------------
    'Extra Stuff

End Class
