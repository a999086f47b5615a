Imports MathNet
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "Campos de componentes Windows Form"

#End Region

#Region "Campos privados"

#End Region

End Class
