Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if disposing the component
        ' container throws, so the form's own handle and controls are always released.
        Try
            ' disposing is False when called from the finalizer, and other managed objects must
            ' not be touched then. components stays Nothing when the designer created no
            ' container-owned components, so it is checked before use.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    '**************************************************************
    '*** Names of chart objects used in the runtime evaluation ***
    '**************************************************************




    ' Variáveis de chave para evitar autocontrole na ocorrencia do evento scrollChange


    ' matrix of canal


End Class
