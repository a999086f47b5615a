Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports System.Data.SqlClient
Imports MathNet.Numerics.Statistics
Imports MathNet.Numerics

Partial Public Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form

End Class
