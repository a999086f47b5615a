Imports Nevron.Chart      ' All general and Core classes
Imports Nevron.Chart.WinForm  ' Chart WinForm control
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Input
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Timers.Timer
Imports System.EventArgs
Imports System.Math


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose; when disposing is False this
            ' runs from the finalizer, where other managed objects must not be touched. components
            ' is Nothing when the designer created no container components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base Dispose run even when disposing the components throws, so the
            ' form's own resources are still released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer

    'Variável para controlar o acesso ao Banco

End Class
