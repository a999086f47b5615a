Option Strict Off
Option Explicit On

''' <summary>
''' Takes away the close button of a form's title bar, so that the form is closed only through
''' its own buttons. The screens call Disable again after each size change.
''' </summary>
Public Class cls_CloseButton

    Public Sub Disable(ByVal pfrmForm As System.Windows.Forms.Form)
        If pfrmForm.ControlBox Then
            pfrmForm.ControlBox = False
        End If
    End Sub

End Class
