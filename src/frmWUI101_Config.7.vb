<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is still disposed when disposing the component
        ' container throws, so the window handle and child controls are released either way.
        Try
            ' Owned components are released only when disposing is True, which is the explicit
            ' Dispose path. On the finalizer path other managed objects may already be collected
            ' and must not be touched. The Nothing check is needed because components stays
            ' Nothing until something assigns it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base class runs last, so it tears down the form only after the owned components
            ' are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer

    ' WUI101

    ' estrutura auxiliar para guardar o grid da linearização

End Class
