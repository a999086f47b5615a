' Resets the calibration screen and queues two calibration commands for the device. The reset
' handler asks the user to confirm with a Yes/No message box, then empties every calibration text
' box and sets its background colour; it sends nothing to the device. The other two handlers each
' build one command string and append it to the shared global array gAsyncCmmdSend, but only when
' gblnIsCommPolling.IsCommPoll is false and bit 0 of gintOnLineStatus is set. They are identical
' except for the sub-code byte (2 or 1) and the CommandIndex (46 or 45) stored with the entry.
Partial Public Class frmWUC711Calibration
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Only a Yes answer changes anything. A YesNo message box returns only Yes or No, and the No
   ''' branch is empty, so declining leaves every box's text and colour as it was. The method only
   ''' changes the form's controls; it does not touch gAsyncCmmdSend or any device state.
   ''' </summary>
   Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
      ' The local variable is named DialogResult, which hides the form's own DialogResult property
      ' inside this method, so the enum values below are written with their full Windows.Forms
      ' namespace.
      Dim DialogResult As Windows.Forms.DialogResult

      ' This value is overwritten by the next line before it is ever read.
      DialogResult = Windows.Forms.DialogResult.None
      ' The Portuguese prompt asks whether the calibration should really be reset, and the caption
      ' is the one used for this product's dialogs.
      DialogResult = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
      If DialogResult = Global.System.Windows.Forms.DialogResult.Yes Then

         ' Assigning Nothing to a TextBox's Text leaves it empty, the same as the String.Empty and
         ' "" assignments used further down, so the three spellings are interchangeable here.
         txtZero44mV.Text = Nothing
         txtZero88mV.Text = Nothing
         txtZero5V.Text = Nothing
         txtZero10V.Text = Nothing
         txtSpan44mV.Text = Nothing
         txtSpanAD44mV.Text = Nothing
         txtSpan88mV.Text = Nothing
         txtSpanAD88mV.Text = Nothing
         txtZeroSaidaAna.Text = Nothing
         txtZeroSaidaAnaAD.Text = Nothing
         txtSpanSAnaTensao.Text = Nothing
         txtSpanSAnaTensaoAD.Text = Nothing
         txtSpanSAnaCorrente.Text = Nothing
         txtSpanSAnaCorrenteAD.Text = Nothing
         txtSpanCorrente_20mA.Text = Nothing
         txtSpanCorrenteAD_20mA.Text = Nothing
         txtSpan5V.Text = Nothing
         txtSpanAD5V.Text = Nothing
         txtSpan10V.Text = Nothing
         txtSpanAD10V.Text = Nothing
         txtTensaoRefAD.Text = Nothing
         ' The sixteen span current pairs, C1 to C16, each have a value box and an AD box, and
         ' every one is emptied in this run.
         txtSpanCorrente_20mA_C1.Text = String.Empty
         txtSpanCorrenteAD_20mA_C1.Text = String.Empty
         txtSpanCorrente_20mA_C2.Text = String.Empty
         txtSpanCorrenteAD_20mA_C2.Text = String.Empty
         txtSpanCorrente_20mA_C3.Text = String.Empty
         txtSpanCorrenteAD_20mA_C3.Text = String.Empty
         txtSpanCorrente_20mA_C4.Text = String.Empty
         txtSpanCorrenteAD_20mA_C4.Text = String.Empty
         txtSpanCorrente_20mA_C5.Text = String.Empty
         txtSpanCorrenteAD_20mA_C5.Text = String.Empty
         txtSpanCorrente_20mA_C6.Text = String.Empty
         txtSpanCorrenteAD_20mA_C6.Text = String.Empty
         txtSpanCorrente_20mA_C7.Text = String.Empty
         txtSpanCorrenteAD_20mA_C7.Text = String.Empty
         txtSpanCorrente_20mA_C8.Text = String.Empty
         txtSpanCorrenteAD_20mA_C8.Text = String.Empty
         txtSpanCorrente_20mA_C9.Text = String.Empty
         txtSpanCorrenteAD_20mA_C9.Text = String.Empty
         txtSpanCorrente_20mA_C10.Text = String.Empty
         txtSpanCorrenteAD_20mA_C10.Text = String.Empty
         txtSpanCorrente_20mA_C11.Text = String.Empty
         txtSpanCorrenteAD_20mA_C11.Text = String.Empty
         txtSpanCorrente_20mA_C12.Text = String.Empty
         txtSpanCorrenteAD_20mA_C12.Text = String.Empty
         txtSpanCorrente_20mA_C13.Text = String.Empty
         txtSpanCorrenteAD_20mA_C13.Text = String.Empty
         txtSpanCorrente_20mA_C14.Text = String.Empty
         txtSpanCorrenteAD_20mA_C14.Text = String.Empty
         txtSpanCorrente_20mA_C15.Text = String.Empty
         txtSpanCorrenteAD_20mA_C15.Text = String.Empty
         txtSpanCorrente_20mA_C16.Text = String.Empty
         txtSpanCorrenteAD_20mA_C16.Text = String.Empty
         ' A few PT100 boxes are cleared here as well as in their own per-channel blocks further
         ' down, so the C1 boxes end up empty either way.
         txtCorrPT100_800_C1.Text = String.Empty
         txtSpanPT100_620mV.Text = String.Empty
         txtSpanPT100_AD620mV.Text = String.Empty
         txtZeroPT100AD_C1_Linha.Text = String.Empty
         txtSpanPT100_75mV_Linha.Text = String.Empty
         txtSpanPT100_AD75mV_Linha.Text = String.Empty
         txtZeroPT100AD_C1.Text = String.Empty
         txtPT100_1Temp_In.Text = String.Empty
         txtPT100_1Temp_Out.Text = String.Empty

         ' Most boxes get the Control colour, but three get Window: txtZeroSaidaAna,
         ' txtTensaoRefAD and txtPT100_1Temp_In. After a reset only those three keep the standard
         ' window background, so a new box added to this list needs an explicit choice between the
         ' two colours.
         txtZero44mV.BackColor = SystemColors.Control
         txtZero88mV.BackColor = SystemColors.Control
         txtZero5V.BackColor = SystemColors.Control
         txtZero10V.BackColor = SystemColors.Control
         txtSpan44mV.BackColor = SystemColors.Control
         txtSpanAD44mV.BackColor = SystemColors.Control
         txtSpan88mV.BackColor = SystemColors.Control
         txtSpanAD88mV.BackColor = SystemColors.Control
         ' Window, not Control, so this box looks different from its AD partner on the next line.
         txtZeroSaidaAna.BackColor = SystemColors.Window
         txtZeroSaidaAnaAD.BackColor = SystemColors.Control
         txtSpanSAnaTensao.BackColor = SystemColors.Control
         txtSpanSAnaTensaoAD.BackColor = SystemColors.Control
         txtSpanSAnaCorrente.BackColor = SystemColors.Control
         txtSpanSAnaCorrenteAD.BackColor = SystemColors.Control
         txtSpanCorrente_20mA.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA.BackColor = SystemColors.Control
         txtSpan5V.BackColor = SystemColors.Control
         txtSpanAD5V.BackColor = SystemColors.Control
         txtSpan10V.BackColor = SystemColors.Control
         txtSpanAD10V.BackColor = SystemColors.Control
         ' Window colour again; this box is one of the three that do not get the Control
         ' background.
         txtTensaoRefAD.BackColor = SystemColors.Window
         txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C2.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C2.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C3.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C3.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C4.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C4.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C5.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C5.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C6.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C6.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C7.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C7.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C8.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C8.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C9.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C9.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C10.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C10.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C11.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C11.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C12.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C12.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C13.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C13.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C14.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C14.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C15.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C15.BackColor = SystemColors.Control
         txtSpanCorrente_20mA_C16.BackColor = SystemColors.Control
         txtSpanCorrenteAD_20mA_C16.BackColor = SystemColors.Control
         txtCorrPT100_800_C1.BackColor = SystemColors.Control
         txtSpanPT100_620mV.BackColor = SystemColors.Control
         txtSpanPT100_AD620mV.BackColor = SystemColors.Control
         txtZeroPT100AD_C1_Linha.BackColor = SystemColors.Control
         txtSpanPT100_75mV_Linha.BackColor = SystemColors.Control
         txtSpanPT100_AD75mV_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C1.BackColor = SystemColors.Control
         ' Window colour. Its partner txtPT100_1Temp_Out on the next line gets Control.
         txtPT100_1Temp_In.BackColor = SystemColors.Window
         txtPT100_1Temp_Out.BackColor = SystemColors.Control


         ' These span current boxes were already emptied and set to Control in the first two
         ' blocks. Running these lines again gives the same final state, so the order of the
         ' blocks does not matter.
         txtSpanCorrente_20mA_C1.Text = ""

         txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C2.Text = ""

         txtSpanCorrente_20mA_C2.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C3.Text = ""

         txtSpanCorrente_20mA_C3.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C4.Text = ""

         txtSpanCorrente_20mA_C4.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C5.Text = ""

         txtSpanCorrente_20mA_C5.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C6.Text = ""

         txtSpanCorrente_20mA_C6.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C7.Text = ""

         txtSpanCorrente_20mA_C7.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C8.Text = ""

         txtSpanCorrente_20mA_C8.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C9.Text = ""

         txtSpanCorrente_20mA_C9.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C10.Text = ""

         txtSpanCorrente_20mA_C10.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C11.Text = ""

         txtSpanCorrente_20mA_C11.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C12.Text = ""

         txtSpanCorrente_20mA_C12.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C13.Text = ""

         txtSpanCorrente_20mA_C13.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C14.Text = ""

         txtSpanCorrente_20mA_C14.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C15.Text = ""

         txtSpanCorrente_20mA_C15.BackColor = SystemColors.Control

         txtSpanCorrente_20mA_C16.Text = ""

         txtSpanCorrente_20mA_C16.BackColor = SystemColors.Control


         ' Same as the block above, for the AD partners of the span current boxes.
         txtSpanCorrenteAD_20mA_C1.Text = ""

         txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C2.Text = ""

         txtSpanCorrenteAD_20mA_C2.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C3.Text = ""

         txtSpanCorrenteAD_20mA_C3.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C4.Text = ""

         txtSpanCorrenteAD_20mA_C4.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C5.Text = ""

         txtSpanCorrenteAD_20mA_C5.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C6.Text = ""

         txtSpanCorrenteAD_20mA_C6.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C7.Text = ""

         txtSpanCorrenteAD_20mA_C7.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C8.Text = ""

         txtSpanCorrenteAD_20mA_C8.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C9.Text = ""

         txtSpanCorrenteAD_20mA_C9.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C10.Text = ""

         txtSpanCorrenteAD_20mA_C10.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C11.Text = ""

         txtSpanCorrenteAD_20mA_C11.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C12.Text = ""

         txtSpanCorrenteAD_20mA_C12.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C13.Text = ""

         txtSpanCorrenteAD_20mA_C13.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C14.Text = ""

         txtSpanCorrenteAD_20mA_C14.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C15.Text = ""

         txtSpanCorrenteAD_20mA_C15.BackColor = SystemColors.Control

         txtSpanCorrenteAD_20mA_C16.Text = ""

         txtSpanCorrenteAD_20mA_C16.BackColor = SystemColors.Control


         ' The zero current boxes for C1 to C16 are cleared and recoloured only in this block; the
         ' earlier blocks do not touch them.
         txtZeroCorrente_20mA_C1.Text = ""
         txtZeroCorrente_20mA_C1.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C2.Text = ""
         txtZeroCorrente_20mA_C2.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C3.Text = ""
         txtZeroCorrente_20mA_C3.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C4.Text = ""
         txtZeroCorrente_20mA_C4.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C5.Text = ""
         txtZeroCorrente_20mA_C5.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C6.Text = ""
         txtZeroCorrente_20mA_C6.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C7.Text = ""
         txtZeroCorrente_20mA_C7.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C8.Text = ""
         txtZeroCorrente_20mA_C8.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C9.Text = ""
         txtZeroCorrente_20mA_C9.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C10.Text = ""
         txtZeroCorrente_20mA_C10.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C11.Text = ""
         txtZeroCorrente_20mA_C11.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C12.Text = ""
         txtZeroCorrente_20mA_C12.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C13.Text = ""
         txtZeroCorrente_20mA_C13.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C14.Text = ""
         txtZeroCorrente_20mA_C14.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C15.Text = ""
         txtZeroCorrente_20mA_C15.BackColor = SystemColors.Control
         txtZeroCorrente_20mA_C16.Text = ""
         txtZeroCorrente_20mA_C16.BackColor = SystemColors.Control

         ' The AD partners of the zero current boxes, also cleared only here, with the same
         ' Control background.
         txtZeroCorrenteAD_20mA_C1.Text = ""
         txtZeroCorrenteAD_20mA_C1.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C2.Text = ""
         txtZeroCorrenteAD_20mA_C2.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C3.Text = ""
         txtZeroCorrenteAD_20mA_C3.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C4.Text = ""
         txtZeroCorrenteAD_20mA_C4.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C5.Text = ""
         txtZeroCorrenteAD_20mA_C5.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C6.Text = ""
         txtZeroCorrenteAD_20mA_C6.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C7.Text = ""
         txtZeroCorrenteAD_20mA_C7.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C8.Text = ""
         txtZeroCorrenteAD_20mA_C8.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C9.Text = ""
         txtZeroCorrenteAD_20mA_C9.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C10.Text = ""
         txtZeroCorrenteAD_20mA_C10.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C11.Text = ""
         txtZeroCorrenteAD_20mA_C11.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C12.Text = ""
         txtZeroCorrenteAD_20mA_C12.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C13.Text = ""
         txtZeroCorrenteAD_20mA_C13.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C14.Text = ""
         txtZeroCorrenteAD_20mA_C14.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C15.Text = ""
         txtZeroCorrenteAD_20mA_C15.BackColor = SystemColors.Control
         txtZeroCorrenteAD_20mA_C16.Text = ""
         txtZeroCorrenteAD_20mA_C16.BackColor = SystemColors.Control

         ' PT100 zero AD boxes for all sixteen channels. C1 was already cleared above, and C2 to
         ' C16 are cleared only here.
         txtZeroPT100AD_C1.Text = ""
         txtZeroPT100AD_C1.BackColor = SystemColors.Control
         txtZeroPT100AD_C2.Text = ""
         txtZeroPT100AD_C2.BackColor = SystemColors.Control
         txtZeroPT100AD_C3.Text = ""
         txtZeroPT100AD_C3.BackColor = SystemColors.Control
         txtZeroPT100AD_C4.Text = ""
         txtZeroPT100AD_C4.BackColor = SystemColors.Control
         txtZeroPT100AD_C5.Text = ""
         txtZeroPT100AD_C5.BackColor = SystemColors.Control
         txtZeroPT100AD_C6.Text = ""
         txtZeroPT100AD_C6.BackColor = SystemColors.Control
         txtZeroPT100AD_C7.Text = ""
         txtZeroPT100AD_C7.BackColor = SystemColors.Control
         txtZeroPT100AD_C8.Text = ""
         txtZeroPT100AD_C8.BackColor = SystemColors.Control
         txtZeroPT100AD_C9.Text = ""
         txtZeroPT100AD_C9.BackColor = SystemColors.Control
         txtZeroPT100AD_C10.Text = ""
         txtZeroPT100AD_C10.BackColor = SystemColors.Control
         txtZeroPT100AD_C11.Text = ""
         txtZeroPT100AD_C11.BackColor = SystemColors.Control
         txtZeroPT100AD_C12.Text = ""
         txtZeroPT100AD_C12.BackColor = SystemColors.Control
         txtZeroPT100AD_C13.Text = ""
         txtZeroPT100AD_C13.BackColor = SystemColors.Control
         txtZeroPT100AD_C14.Text = ""
         txtZeroPT100AD_C14.BackColor = SystemColors.Control
         txtZeroPT100AD_C15.Text = ""
         txtZeroPT100AD_C15.BackColor = SystemColors.Control
         txtZeroPT100AD_C16.Text = ""
         txtZeroPT100AD_C16.BackColor = SystemColors.Control

         ' The _Linha variants of the PT100 zero AD boxes, C1 to C16. C1 was already handled in
         ' the first blocks.
         txtZeroPT100AD_C1_Linha.Text = ""
         txtZeroPT100AD_C1_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C2_Linha.Text = ""
         txtZeroPT100AD_C2_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C3_Linha.Text = ""
         txtZeroPT100AD_C3_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C4_Linha.Text = ""
         txtZeroPT100AD_C4_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C5_Linha.Text = ""
         txtZeroPT100AD_C5_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C6_Linha.Text = ""
         txtZeroPT100AD_C6_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C7_Linha.Text = ""
         txtZeroPT100AD_C7_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C8_Linha.Text = ""
         txtZeroPT100AD_C8_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C9_Linha.Text = ""
         txtZeroPT100AD_C9_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C10_Linha.Text = ""
         txtZeroPT100AD_C10_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C11_Linha.Text = ""
         txtZeroPT100AD_C11_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C12_Linha.Text = ""
         txtZeroPT100AD_C12_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C13_Linha.Text = ""
         txtZeroPT100AD_C13_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C14_Linha.Text = ""
         txtZeroPT100AD_C14_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C15_Linha.Text = ""
         txtZeroPT100AD_C15_Linha.BackColor = SystemColors.Control
         txtZeroPT100AD_C16_Linha.Text = ""
         txtZeroPT100AD_C16_Linha.BackColor = SystemColors.Control

         ' The PT100 correction boxes for C1 to C16 come last. After this the whole calibration
         ' grid is empty and every box listed in this block has the Control background.
         txtCorrPT100_800_C1.Text = ""
         txtCorrPT100_800_C1.BackColor = SystemColors.Control
         txtCorrPT100_800_C2.Text = ""
         txtCorrPT100_800_C2.BackColor = SystemColors.Control
         txtCorrPT100_800_C3.Text = ""
         txtCorrPT100_800_C3.BackColor = SystemColors.Control
         txtCorrPT100_800_C4.Text = ""
         txtCorrPT100_800_C4.BackColor = SystemColors.Control
         txtCorrPT100_800_C5.Text = ""
         txtCorrPT100_800_C5.BackColor = SystemColors.Control
         txtCorrPT100_800_C6.Text = ""
         txtCorrPT100_800_C6.BackColor = SystemColors.Control
         txtCorrPT100_800_C7.Text = ""
         txtCorrPT100_800_C7.BackColor = SystemColors.Control
         txtCorrPT100_800_C8.Text = ""
         txtCorrPT100_800_C8.BackColor = SystemColors.Control
         txtCorrPT100_800_C9.Text = ""
         txtCorrPT100_800_C9.BackColor = SystemColors.Control
         txtCorrPT100_800_C10.Text = ""
         txtCorrPT100_800_C10.BackColor = SystemColors.Control
         txtCorrPT100_800_C11.Text = ""
         txtCorrPT100_800_C11.BackColor = SystemColors.Control
         txtCorrPT100_800_C12.Text = ""
         txtCorrPT100_800_C12.BackColor = SystemColors.Control
         txtCorrPT100_800_C13.Text = ""
         txtCorrPT100_800_C13.BackColor = SystemColors.Control
         txtCorrPT100_800_C14.Text = ""
         txtCorrPT100_800_C14.BackColor = SystemColors.Control
         txtCorrPT100_800_C15.Text = ""
         txtCorrPT100_800_C15.BackColor = SystemColors.Control
         txtCorrPT100_800_C16.Text = ""
         txtCorrPT100_800_C16.BackColor = SystemColors.Control

      ElseIf DialogResult = Global.System.Windows.Forms.DialogResult.No Then

      End If

   End Sub

   ''' <summary>
   ''' This handler has no body, so changes in the box it is attached to trigger no work here.
   ''' </summary>
   Private Sub txtCorrPT100mA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

   End Sub

   ''' <summary>
   ''' This method is bound to txtZeroSaidaAna.TextChanged but does nothing, so editing that box
   ''' causes no validation or recalculation.
   ''' </summary>
   Private Sub txtZeroSaidaAna_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZeroSaidaAna.TextChanged

   End Sub

   ''' <summary>
   ''' Queues one command with sub-code 2 and CommandIndex 46. It only appends to gAsyncCmmdSend and
   ''' does not send or wait for a reply. The same gate and layout are used by
   ''' cmdCorrPT100mAC2_Click, which differs only in the sub-code and index.
   ''' </summary>
   Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' This holds the index of the new queue slot, not a running count, despite its name.
      Dim intNoOfCmmnds As Long = 0
      Dim strCommand As String = ""

      ' While polling is active no command is queued. The user instead gets the string at 133 plus
      ' gintLanguage, so with gintLanguage = 2 the message comes from entry 135.
      If gblnIsCommPolling.IsCommPoll Then
         MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
      Else
         ' Only bit 0 of gintOnLineStatus matters. For example, 3 And 1 = 1 lets the command
         ' through, while 2 And 1 = 0 skips it silently: nothing is queued and no message appears.
         If (gintOnLineStatus And 1) Then
            Dim singValue As Single = 0
            Dim strNoOfBytes As String = ""

            ' UBound plus one is the first free slot. If the array holds entries 0 to 2, UBound is
            ' 2 and the new entry goes at 3. The array must already be allocated, because UBound
            ' of an unallocated array raises an error.
            intNoOfCmmnds = UBound(gAsyncCmmdSend) + 1
            ' Preserve keeps the commands already waiting in the queue. A plain ReDim would clear
            ' every earlier entry.
            ReDim Preserve gAsyncCmmdSend(0 To intNoOfCmmnds)
            ' Two zero characters form the trailing byte-count field, matching the fact that
            ' nothing follows it in the command.
            strNoOfBytes = Chr(0) & Chr(0)
            ' The frame is built as device ID, "@", the two bytes of gintSenhaCalibWUI211 high
            ' byte first, &H12, sub-code 2, then the count field. For example, a value of 1000
            ' splits into 1000 \ 256 = 3 and 1000 Mod 256 = 232, giving Chr(3) then Chr(232).
            strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H12) & Chr(2) & strNoOfBytes
            ' The finished string is stored as the queued entry's buffer exactly as built, with no
            ' terminator added.
            gAsyncCmmdSend(intNoOfCmmnds).Buffer = strCommand
            ' The time-out of 1000 is stored with the entry alongside the buffer and index.
            gAsyncCmmdSend(intNoOfCmmnds).TimeOut = 1000
            ' Index 46 is stored with this entry, and the sibling handler stores 45, so the two
            ' queued commands can be told apart by their entries.
            gAsyncCmmdSend(intNoOfCmmnds).CommandIndex = 46
         End If
      End If
   End Sub

   ''' <summary>
   ''' Same gating and queueing as Button2_Click. It differs only in sending sub-code 1 and tagging
   ''' the entry with CommandIndex 45, so a change to the frame layout must be made in both
   ''' handlers.
   ''' </summary>
   Private Sub cmdCorrPT100mAC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Dim intNoOfCmmnds As Long = 0
      Dim strCommand As String = ""

      ' Same polling check as Button2_Click: while polling, the user gets the language-offset
      ' message and nothing is queued.
      If gblnIsCommPolling.IsCommPoll Then
         MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
      Else
         ' Bit 0 of gintOnLineStatus must be set, or the click silently does nothing.
         If (gintOnLineStatus And 1) Then
            Dim singValue As Single = 0
            Dim strNoOfBytes As String = ""

            ' The next free slot is UBound plus one, and the array must already exist for UBound
            ' to succeed.
            intNoOfCmmnds = UBound(gAsyncCmmdSend) + 1
            ' Existing queued commands are kept while the array grows by one slot.
            ReDim Preserve gAsyncCmmdSend(0 To intNoOfCmmnds)
            strNoOfBytes = Chr(0) & Chr(0)
            ' The only byte that differs from Button2_Click's frame is the sub-code, here 1. The
            ' password is split the same way: 300, for example, gives Chr(1) then Chr(44).
            strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H12) & Chr(1) & strNoOfBytes

            gAsyncCmmdSend(intNoOfCmmnds).Buffer = strCommand
            gAsyncCmmdSend(intNoOfCmmnds).TimeOut = 1000
            ' Index 45 marks this entry as the sub-code 1 command, in contrast with 46 for
            ' sub-code 2.
            gAsyncCmmdSend(intNoOfCmmnds).CommandIndex = 45
         End If
      End If
   End Sub

End Class
