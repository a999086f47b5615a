Imports Microsoft.Win32
Imports MathNet.Numerics.SpecialFunctions
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Primitives
Imports Nevron.UI.WinForm.Controls

Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form


#Region "Variables"









#End Region


End Class
