Partial Class frmWUI301_Dwl_Up

End Class
