Partial Class frmWUI301_Chart

End Class
