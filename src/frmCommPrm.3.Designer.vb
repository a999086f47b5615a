Partial Class frmCommPrm
    Inherits System.Windows.Forms.Form


End Class
