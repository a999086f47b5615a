Partial Class frmWUI301_RepGrafLin

End Class
