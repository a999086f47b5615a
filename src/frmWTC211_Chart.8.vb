' Designer-generated disposal for the chart form: its component container is released before the
' base form cleans up.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Dialog
Imports Nevron.UI.WinForm
Imports Nevron.Chart.SVG
Imports VB = Microsoft.VisualBasic
Imports Nevron.UI
Imports Nevron.GraphicsCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

    'Fonte principal

    'Eixos do gráfico

    'séries

    'Pra quando o click do botão vier do scroll

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on explicit disposal, not finalization, and only if the
            ' designer created them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
