Imports System.Math
Imports System.Security.Permissions
Imports MathNet.Numerics.LinearAlgebra
Imports Nevron.Chart

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


#Region "Private & Public Variables"






#End Region

End Class
