Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles does the wiring, so the sub's own name plays no part. The clause needs txtSpan88mV
    ''' to be a WithEvents field of this class. Renaming or removing that field, or dropping
    ''' WithEvents from it, stops this from compiling.
    ''' </summary>
    Private Sub txtSpan_pwm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpan88mV.TextChanged

    End Sub
End Class
