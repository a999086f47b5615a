Partial Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblLinCanalRS As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCalReg40003XS As System.Windows.Forms.TextBox
    Friend WithEvents lblLinCanalXS As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MnuAddValorXS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdLinAnaGrafico As System.Windows.Forms.Button
    Friend WithEvents gbLinAnaGrafico As System.Windows.Forms.GroupBox
    Friend WithEvents MnuDelLineXS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarCrescenteLIN_XS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarCrescenteLINO_XS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarDecrescenteLIN_XS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarDecrescenteLINO_XS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdXS_MoveUPLine As System.Windows.Forms.Button
    Friend WithEvents cmdXS_MoveDownLine As System.Windows.Forms.Button
    Friend WithEvents cmdAddLineDownXS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLINO_XS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLINO_XS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLIN_XS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLIN_XS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddValorXS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLineXS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLINO_RS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLINO_RS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLIN_RS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLIN_RS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddValorRS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLineRS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddLineDownRS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRS_MoveDownLine As System.Windows.Forms.Button
    Friend WithEvents cmdRS_MoveUPLine As System.Windows.Forms.Button
    Friend WithEvents MnuWBT306_AddLineRS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuAddLineUpRS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAddLineDownRS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDelLineRS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAddValorRS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarCrescenteLIN_RS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarDecrescenteLIN_RS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarCrescenteLINO_RS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarDecrescenteLINO_RS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSendCmdDAs As System.Windows.Forms.Button
    Friend WithEvents nDUDA4 As System.Windows.Forms.NumericUpDown

End Class
