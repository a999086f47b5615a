<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWBT306_GrafBRIX
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try

            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWBT306_GrafBRIX))
        Me.ChartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.cmdFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ChartControl
        '
        Me.ChartControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartControl.AutoRefresh = False
        Me.ChartControl.BackColor = System.Drawing.SystemColors.Control
        Me.ChartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.ChartControl.Location = New System.Drawing.Point(7, 5)
        Me.ChartControl.Name = "ChartControl"
        Me.ChartControl.Size = New System.Drawing.Size(596, 392)
        Me.ChartControl.State = CType(resources.GetObject("ChartControl.State"), Nevron.Chart.WinForm.NState)
        Me.ChartControl.TabIndex = 0
        Me.ChartControl.Text = "NChartControl1"
        '
        'cmdFechar
        '
        Me.cmdFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFechar.Location = New System.Drawing.Point(507, 415)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(96, 28)
        Me.cmdFechar.TabIndex = 1
        Me.cmdFechar.Text = "Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'frmWBT306_GrafBRIX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(608, 455)
        Me.Controls.Add(Me.cmdFechar)
        Me.Controls.Add(Me.ChartControl)
        Me.Name = "frmWBT306_GrafBRIX"
        Me.Text = "Gráfico BRIX"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ChartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
End Class
