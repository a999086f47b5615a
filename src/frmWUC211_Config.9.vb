Option Explicit On

Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports Garravel.cls_Business_WUC211
Imports Garravel.ClsEnum

Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    'Declaracao do Array de componentes ComboCondAlarme


#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed members are released only on an explicit Dispose call (disposing True).
            ' During finalization they may already have been collected, so they are left alone.
            If disposing Then
                ' The container stays Nothing when the form registers no components with it, so it
                ' is tested before disposal.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            ' Runs from the Finally block so the base form always releases its handle and child
            ' controls, even if disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region

End Class
