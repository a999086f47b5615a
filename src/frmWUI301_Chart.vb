Partial Friend Class frmWUI301_Chart

End Class
