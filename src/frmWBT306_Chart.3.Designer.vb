Partial Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

    Private WithEvents YAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents XAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents lblEixoY As System.Windows.Forms.Label
    Private WithEvents lblEixoX As System.Windows.Forms.Label

    Private WithEvents gbSyncMouseEvent As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents MouseMoveCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseUpCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseDownCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents VerticalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents lblModoEixoVert As System.Windows.Forms.Label
    Private WithEvents lblModoEixoHoriz As System.Windows.Forms.Label
    Private WithEvents HorizontalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents InteractivityToolComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents lblInteratividade As System.Windows.Forms.Label
    Private WithEvents CursorPen As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents lblSelecPen As System.Windows.Forms.Label

    Private WithEvents ResetAxesButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents cmdSaveChart As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents cmdImprimir As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents txtAxisX As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents lblEixoXPen As System.Windows.Forms.Label
End Class
