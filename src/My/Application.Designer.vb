Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The program starts in its own Sub Main (Mod_General.Main), so My.Application is the plain
    ''' application object; the screens also read the open forms and pump messages through it.
    ''' </summary>
    Partial Friend Class MyApplication

        Public ReadOnly Property OpenForms() As Global.System.Windows.Forms.FormCollection
            Get
                Return Global.System.Windows.Forms.Application.OpenForms
            End Get
        End Property

        Public Sub DoEvents()
            Global.System.Windows.Forms.Application.DoEvents()
        End Sub
    End Class
End Namespace
