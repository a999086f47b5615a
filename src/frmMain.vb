' Declares the main form's fields for background workers, toolbar buttons, menu items and
' separators, plus one Windows message constant; Option Strict Off allows late binding and
' implicit narrowing conversions throughout the class.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods attach to each worker's DoWork, ProgressChanged and
    ''' RunWorkerCompleted events through Handles clauses.
    ''' </summary>
    Friend WithEvents bgwThread_Comm_03 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwThread_Comm_03_WMP511 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuGateway As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _tbToolBar_Gateway As System.Windows.Forms.ToolStripButton
    Friend WithEvents bgwThread_Comm_Status_WED701 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwThread_Comm_Upload_WED701 As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuADLogger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuConversorConfiguracao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
#End Region

    ''' <summary>
    ''' 199 is the Win32 EM_UNDO edit-control message code, sent to ask an edit box to undo its last
    ''' change.
    ''' </summary>
    Private Const EM_UNDO As Short = 199
End Class
