Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdOrdenarCrescenteLINO_DEF_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLIN_DEF_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddValorDEF_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLineDEF_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLIN_DEF_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddLineDownDEF_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDEF_MoveDownLine_RF1 As System.Windows.Forms.Button
    Friend WithEvents cmdDEF_MoveUPLine_RF1 As System.Windows.Forms.Button
    Friend WithEvents cmdOrdenarDecrescenteLINO_ATEN_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLINO_ATEN_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLIN_ATEN_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddValorATEN_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLIN_ATEN_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLineATEN_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddLineDownATEN_RF1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdATEN_MoveDownLine_RF1 As System.Windows.Forms.Button
    Friend WithEvents cmdATEN_MoveUPLine_RF1 As System.Windows.Forms.Button
    Friend WithEvents cmdOrdenarDecrescenteLINO_DEF_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLINO_DEF_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLIN_DEF_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddValorDEF_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLineDEF_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLIN_DEF_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddLineDownDEF_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDEF_MoveDownLine_RF2 As System.Windows.Forms.Button
    Friend WithEvents cmdDEF_MoveUPLine_RF2 As System.Windows.Forms.Button
    Friend WithEvents cmdOrdenarDecrescenteLINO_ATEN_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLINO_ATEN_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLIN_ATEN_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddValorATEN_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLIN_ATEN_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLineATEN_RF2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddLineDownATEN_RF2 As DevExpress.XtraEditors.SimpleButton

End Class
