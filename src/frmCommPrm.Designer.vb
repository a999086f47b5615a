<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gbInformacao As System.Windows.Forms.GroupBox
    Friend WithEvents lblInformacao As System.Windows.Forms.Label
    Friend WithEvents gbNovosParametros As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNovoParidade As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNovoBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNovoID As System.Windows.Forms.ComboBox
    Friend WithEvents lblNovoParidade As System.Windows.Forms.Label
    Friend WithEvents lblNovoBaudRate As System.Windows.Forms.Label
    Friend WithEvents lblNovoID As System.Windows.Forms.Label
    Friend WithEvents gbAtualSetting As System.Windows.Forms.GroupBox
    Friend WithEvents txtAtualParidade As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualBaudRate As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualID As System.Windows.Forms.TextBox
    Friend WithEvents lblAtualParidade As System.Windows.Forms.Label
    Friend WithEvents lblAtualBaudRate As System.Windows.Forms.Label
    Friend WithEvents lblAtualID As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents gbInformacao1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbPrmNovosP1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNovoParidadeP1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNovoBaudRateP1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNovoIDP1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblP1ParNovo As System.Windows.Forms.Label
    Friend WithEvents lblNovoP1BR As System.Windows.Forms.Label
    Friend WithEvents lblP1IdNovo As System.Windows.Forms.Label
    Friend WithEvents gbPrmAtuaisP1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAtualParidadeP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualBaudRateP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualIDP1 As System.Windows.Forms.TextBox
    Friend WithEvents lblP1ParAtual As System.Windows.Forms.Label
    Friend WithEvents lblAtualP1BR As System.Windows.Forms.Label
    Friend WithEvents lblP1IdAtual As System.Windows.Forms.Label
    Friend WithEvents gbPrmNovosP2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNovoParidadeP2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNovoBaudRateP2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNovoIDP2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblP2ParNovo As System.Windows.Forms.Label
    Friend WithEvents lblNovoP2BR As System.Windows.Forms.Label
    Friend WithEvents lblP2IdNovo As System.Windows.Forms.Label
    Friend WithEvents gbPrmAtuaisP2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAtualParidadeP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualBaudRateP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualIDP2 As System.Windows.Forms.TextBox
    Friend WithEvents lblP2ParAtual As System.Windows.Forms.Label
    Friend WithEvents lblAtualP2BR As System.Windows.Forms.Label
    Friend WithEvents lblP2IdAtual As System.Windows.Forms.Label
    Friend WithEvents gbPorta1Comm As System.Windows.Forms.GroupBox
    Friend WithEvents gbPorta2Comm As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEnviar As System.Windows.Forms.Button
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
    Friend WithEvents lblInformacao1 As System.Windows.Forms.Label
    Friend WithEvents gbComm As System.Windows.Forms.GroupBox
    Friend WithEvents lblPortaUltEscrita As System.Windows.Forms.Label
    Friend WithEvents txtUltimaEscrita As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusPorta As System.Windows.Forms.Label
    Friend WithEvents txtStatusPorta As System.Windows.Forms.TextBox
    Friend WithEvents lblPortaConec As System.Windows.Forms.Label
    Friend WithEvents txtPortaConec As System.Windows.Forms.TextBox
    Friend WithEvents lblDR1Novo As System.Windows.Forms.Label
    Friend WithEvents nUDDelayRespostaP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDR2Un As System.Windows.Forms.Label
    Friend WithEvents nUDDelayRespostaP2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblDR2Novo As System.Windows.Forms.Label
    Friend WithEvents lblDR1Un As System.Windows.Forms.Label
    Friend WithEvents lblDR1Atual As System.Windows.Forms.Label
    Friend WithEvents txtDR1Atual As System.Windows.Forms.TextBox
    Friend WithEvents txtDR2Atual As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblDR2Atual As System.Windows.Forms.Label
    Friend WithEvents txtDefaultPar As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultBR As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultId As System.Windows.Forms.TextBox
    Friend WithEvents lblDefaultPar As System.Windows.Forms.Label
    Friend WithEvents lblDefaultBR As System.Windows.Forms.Label
    Friend WithEvents lblDefaultId As System.Windows.Forms.Label
    Friend WithEvents gbPrmDefault As System.Windows.Forms.GroupBox

    Private fblnFlagDoNothing As Boolean

End Class
