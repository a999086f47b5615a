Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmConfigWUI211
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'MDIParent needs to be set via Me. to avoid stack overflow
        'due to ambiguity with new default form instances
        Me.MdiParent = frmMain
        ' The MDI parent is shown before this child finishes building, so the child form has a
        ' visible container once it appears.
        frmMain.Show()
        'Add any initialization after the InitializeComponent() call

        Call Sub_InicializaForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' When Disposing is False the call comes from finalization, so the components are left
        ' alone and only the base class is disposed.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths, whatever the Disposing value.
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
#End Region

End Class
