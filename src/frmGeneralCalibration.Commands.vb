Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CommandIndex of the Cu10 calibration steps queued by cmdZeroCu10/cmdSpanCu10 (the same codes
    ''' as the Cu10 constants of Mod_Comm; the stop-acquisition step follows the zero as the PT100
    ''' zero does with its "Linha" code).
    ''' </summary>
    Private Enum Commands
        W_CU10_Zero_Cal = gcstAsyncOLSendCalibWUI211ZeroCu10
        W_CU10_Stop_Acq = gcstAsyncOLSendCalibWUI211ZeroCu10_Linha
        W_CU10_Set_Span_Cal = gcstAsyncOLSendCalibWUI211SpanCu10
    End Enum

End Class
