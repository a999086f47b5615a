' Frees this Windows Forms window's resources: the Dispose override releases the form's component
' container, but only on explicit disposal and when a container exists, and then always passes
' control to the base form's own disposal.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Data
Imports System.Data.Common
Imports Nevron.Float
Imports Nevron.UI.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Tab
Imports Nevron.UI.WinForm.Metro
Imports Nevron.Dom
Imports Nevron.Designer
Imports Nevron.GraphicsCore
Imports System.ComponentModel


Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures base disposal still runs even if releasing the component
        ' container throws an exception.
        Try
            ' Components are released only when disposing is True; on the finalizer path, managed
            ' objects may already be collected, so they are left untouched, and a Nothing
            ' container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last on every path, so the base Form still releases its window handle and its
            ' remaining resources whatever happened above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer

    '//==========================================================================//
    '//Componente grafico
    '//==========================================================================//

    '//Eixos principais


    'Eixos direita

    'series

    '//===========================================================================
    '//===========================================================================

    '//==========================================================================//
    '//Código usado na Impressão do Gráfico.
    '//==========================================================================//
    '//==========================================================================//

End Class
