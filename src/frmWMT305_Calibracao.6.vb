Imports Microsoft.Win32
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form

End Class
