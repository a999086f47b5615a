' Clears the calibration form and queues short command frames for the device. The reset handler
' asks for a yes/no confirmation and then only edits text boxes on this form. It empties their
' text and resets their background colour, both for the single-value fields and for seven groups
' of sixteen numbered channel fields (C1 to C16). The two command handlers share global state:
' they stop while gblnIsCommPolling reports polling, act only when bit 0 of gintOnLineStatus is
' set, and append one entry to the global gAsyncCmmdSend array. Their frames differ only in one
' byte and in the CommandIndex they record.
Partial Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole reset in one pass after confirmation. It sends nothing to the device and adds
    ''' nothing to gAsyncCmmdSend, so only the values shown on screen are lost. Any field added to
    ''' the form must also be added here, both in the text-clearing part and in the colour part, or
    ''' it will keep its old value or highlight after a reset.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim intResultado As DialogResult
        ' The question reads "Do you really want to reset the calibration?". MessageBox.Show
        ' blocks until the user answers, so no field changes while the dialog is open.
        intResultado = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Only an explicit Yes clears anything. No, or closing the dialog, leaves every field and
        ' colour exactly as it was.
        If intResultado = Windows.Forms.DialogResult.Yes Then

            ' Assigning Nothing to a WinForms Text property leaves the box empty, the same result
            ' as the String.Empty and "" assignments used further down. The three forms of
            ' clearing are therefore interchangeable in this handler.
            txtZero44mV.Text = Nothing
            txtZero88mV.Text = Nothing
            txtZero5V.Text = Nothing
            txtZero10V.Text = Nothing

            ' Fields are cleared in pairs: a value box and its matching "AD" box. Clearing only
            ' one box of a pair would leave the other showing a figure from the earlier
            ' calibration.
            txtSpan44mV.Text = Nothing
            txtSpanAD44mV.Text = Nothing

            txtSpan88mV.Text = Nothing
            txtSpanAD88mV.Text = Nothing

            ' The analog-output zero pair is cleared together, just like the span pairs around it.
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

            ' txtTensaoRefAD has no partner box in this handler and is cleared on its own.
            txtTensaoRefAD.Text = Nothing

            ' From here on, the numbered channel fields run C1 to C16. Each span value box is
            ' cleared together with its AD box for the same channel number.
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



            ' This group clears channel 1 of the PT100 fields plus the unnumbered 620mV and 75mV
            ' span pairs. Channels 2 to 16 of the PT100 zero, line-zero and correction groups are
            ' cleared only in the later blocks.
            txtCorrPT100_800_C1.Text = String.Empty
            txtSpanPT100_620mV.Text = String.Empty
            txtSpanPT100_AD620mV.Text = String.Empty

            txtZeroPT100AD_C1_Linha.Text = String.Empty
            txtSpanPT100_75mV_Linha.Text = String.Empty
            txtSpanPT100_AD75mV_Linha.Text = String.Empty

            txtZeroPT100AD_C1.Text = String.Empty

            txtPT100_1Temp_In.Text = String.Empty
            txtPT100_1Temp_Out.Text = String.Empty

            ' The colour reset starts here. Most boxes return to SystemColors.Control. Any other
            ' colour set on a box while calibrating is removed only if that box is listed in this
            ' colour part.
            txtZero44mV.BackColor = System.Drawing.SystemColors.Control
            txtZero88mV.BackColor = System.Drawing.SystemColors.Control
            txtZero5V.BackColor = System.Drawing.SystemColors.Control
            txtZero10V.BackColor = System.Drawing.SystemColors.Control
            txtSpan44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD44mV.BackColor = System.Drawing.SystemColors.Control

            txtSpan88mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD88mV.BackColor = System.Drawing.SystemColors.Control
            ' txtZeroSaidaAna gets SystemColors.Window rather than Control, so after a reset its
            ' background differs from its AD partner and from most other boxes. The same applies
            ' to txtTensaoRefAD and txtPT100_1Temp_In below.
            txtZeroSaidaAna.BackColor = System.Drawing.SystemColors.Window
            txtZeroSaidaAnaAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaTensao.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaTensaoAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaCorrente.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaCorrenteAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA.BackColor = System.Drawing.SystemColors.Control
            txtSpan5V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD5V.BackColor = System.Drawing.SystemColors.Control
            txtSpan10V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD10V.BackColor = System.Drawing.SystemColors.Control
            ' Same Window background as txtZeroSaidaAna; keep these three exceptions in step if
            ' the colour scheme changes.
            txtTensaoRefAD.BackColor = System.Drawing.SystemColors.Window

            ' All thirty-two channel span boxes (value and AD for C1 to C16) go back to Control.
            ' The later per-channel blocks assign the same colour again.
            txtSpanCorrente_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C2.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C2.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C3.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C3.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C4.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C4.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C5.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C5.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C6.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C6.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C7.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C7.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C8.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C8.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C9.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C9.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C10.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C10.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C11.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C11.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C12.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C12.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C13.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C13.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C14.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C14.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C15.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C15.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C16.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C16.BackColor = System.Drawing.SystemColors.Control

            ' Only channel 1 of the PT100 correction group appears in this early colour list; the
            ' per-channel block further down resets all sixteen.
            txtCorrPT100_800_C1.BackColor = System.Drawing.SystemColors.Control

            txtSpanPT100_620mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD620mV.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C1_Linha.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_75mV_Linha.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD75mV_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C1.BackColor = System.Drawing.SystemColors.Control

            ' The temperature pair ends up with different backgrounds: the In box gets Window and
            ' the Out box gets Control.
            txtPT100_1Temp_In.BackColor = System.Drawing.SystemColors.Window
            txtPT100_1Temp_Out.BackColor = System.Drawing.SystemColors.Control


            ' This block clears the span value box of each channel C1 to C16 and sets its
            ' background in one step. The text and colour results match the earlier group
            ' assignments, so running both leaves the same final state.
            txtSpanCorrente_20mA_C1.Text = ""
            txtSpanCorrente_20mA_C1.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C2.Text = ""
            txtSpanCorrente_20mA_C2.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C3.Text = ""
            txtSpanCorrente_20mA_C3.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C4.Text = ""
            txtSpanCorrente_20mA_C4.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C5.Text = ""
            txtSpanCorrente_20mA_C5.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C6.Text = ""
            txtSpanCorrente_20mA_C6.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C7.Text = ""
            txtSpanCorrente_20mA_C7.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C8.Text = ""
            txtSpanCorrente_20mA_C8.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C9.Text = ""
            txtSpanCorrente_20mA_C9.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C10.Text = ""
            txtSpanCorrente_20mA_C10.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C11.Text = ""
            txtSpanCorrente_20mA_C11.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C12.Text = ""
            txtSpanCorrente_20mA_C12.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C13.Text = ""
            txtSpanCorrente_20mA_C13.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C14.Text = ""
            txtSpanCorrente_20mA_C14.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C15.Text = ""
            txtSpanCorrente_20mA_C15.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C16.Text = ""
            txtSpanCorrente_20mA_C16.BackColor = System.Drawing.SystemColors.Control


            ' Same per-channel treatment for the sixteen span AD boxes; afterwards every span pair
            ' for C1 to C16 is empty with a Control background.
            txtSpanCorrenteAD_20mA_C1.Text = ""
            txtSpanCorrenteAD_20mA_C1.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C2.Text = ""
            txtSpanCorrenteAD_20mA_C2.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C3.Text = ""
            txtSpanCorrenteAD_20mA_C3.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C4.Text = ""
            txtSpanCorrenteAD_20mA_C4.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C5.Text = ""
            txtSpanCorrenteAD_20mA_C5.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C6.Text = ""
            txtSpanCorrenteAD_20mA_C6.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C7.Text = ""
            txtSpanCorrenteAD_20mA_C7.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C8.Text = ""
            txtSpanCorrenteAD_20mA_C8.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C9.Text = ""
            txtSpanCorrenteAD_20mA_C9.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C10.Text = ""
            txtSpanCorrenteAD_20mA_C10.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C11.Text = ""
            txtSpanCorrenteAD_20mA_C11.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C12.Text = ""
            txtSpanCorrenteAD_20mA_C12.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C13.Text = ""
            txtSpanCorrenteAD_20mA_C13.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C14.Text = ""
            txtSpanCorrenteAD_20mA_C14.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C15.Text = ""
            txtSpanCorrenteAD_20mA_C15.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrenteAD_20mA_C16.Text = ""
            txtSpanCorrenteAD_20mA_C16.BackColor = System.Drawing.SystemColors.Control


            ' The sixteen channel zero value boxes are cleared only in this block; they do not
            ' appear in the earlier grouped lists.
            txtZeroCorrente_20mA_C1.Text = ""
            txtZeroCorrente_20mA_C1.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C2.Text = ""
            txtZeroCorrente_20mA_C2.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C3.Text = ""
            txtZeroCorrente_20mA_C3.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C4.Text = ""
            txtZeroCorrente_20mA_C4.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C5.Text = ""
            txtZeroCorrente_20mA_C5.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C6.Text = ""
            txtZeroCorrente_20mA_C6.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C7.Text = ""
            txtZeroCorrente_20mA_C7.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C8.Text = ""
            txtZeroCorrente_20mA_C8.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C9.Text = ""
            txtZeroCorrente_20mA_C9.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C10.Text = ""
            txtZeroCorrente_20mA_C10.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C11.Text = ""
            txtZeroCorrente_20mA_C11.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C12.Text = ""
            txtZeroCorrente_20mA_C12.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C13.Text = ""
            txtZeroCorrente_20mA_C13.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C14.Text = ""
            txtZeroCorrente_20mA_C14.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C15.Text = ""
            txtZeroCorrente_20mA_C15.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrente_20mA_C16.Text = ""
            txtZeroCorrente_20mA_C16.BackColor = System.Drawing.SystemColors.Control


            ' The sixteen channel zero AD boxes complete the zero pairs, again with text cleared
            ' and background set to Control.
            txtZeroCorrenteAD_20mA_C1.Text = ""
            txtZeroCorrenteAD_20mA_C1.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C2.Text = ""
            txtZeroCorrenteAD_20mA_C2.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C3.Text = ""
            txtZeroCorrenteAD_20mA_C3.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C4.Text = ""
            txtZeroCorrenteAD_20mA_C4.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C5.Text = ""
            txtZeroCorrenteAD_20mA_C5.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C6.Text = ""
            txtZeroCorrenteAD_20mA_C6.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C7.Text = ""
            txtZeroCorrenteAD_20mA_C7.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C8.Text = ""
            txtZeroCorrenteAD_20mA_C8.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C9.Text = ""
            txtZeroCorrenteAD_20mA_C9.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C10.Text = ""
            txtZeroCorrenteAD_20mA_C10.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C11.Text = ""
            txtZeroCorrenteAD_20mA_C11.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C12.Text = ""
            txtZeroCorrenteAD_20mA_C12.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C13.Text = ""
            txtZeroCorrenteAD_20mA_C13.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C14.Text = ""
            txtZeroCorrenteAD_20mA_C14.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C15.Text = ""
            txtZeroCorrenteAD_20mA_C15.BackColor = System.Drawing.SystemColors.Control

            txtZeroCorrenteAD_20mA_C16.Text = ""
            txtZeroCorrenteAD_20mA_C16.BackColor = System.Drawing.SystemColors.Control


            ' PT100 zero AD boxes for C1 to C16. C1 was already emptied above; C2 to C16 are reset
            ' only here.
            txtZeroPT100AD_C1.Text = ""
            txtZeroPT100AD_C1.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C2.Text = ""
            txtZeroPT100AD_C2.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C3.Text = ""
            txtZeroPT100AD_C3.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C4.Text = ""
            txtZeroPT100AD_C4.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C5.Text = ""
            txtZeroPT100AD_C5.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C6.Text = ""
            txtZeroPT100AD_C6.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C7.Text = ""
            txtZeroPT100AD_C7.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C8.Text = ""
            txtZeroPT100AD_C8.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C9.Text = ""
            txtZeroPT100AD_C9.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C10.Text = ""
            txtZeroPT100AD_C10.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C11.Text = ""
            txtZeroPT100AD_C11.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C12.Text = ""
            txtZeroPT100AD_C12.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C13.Text = ""
            txtZeroPT100AD_C13.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C14.Text = ""
            txtZeroPT100AD_C14.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C15.Text = ""
            txtZeroPT100AD_C15.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C16.Text = ""
            txtZeroPT100AD_C16.BackColor = System.Drawing.SystemColors.Control


            ' PT100 line-zero AD boxes for all sixteen channels, following the same pattern of
            ' empty text and a Control background.
            txtZeroPT100AD_C1_Linha.Text = ""
            txtZeroPT100AD_C1_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C2_Linha.Text = ""
            txtZeroPT100AD_C2_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C3_Linha.Text = ""
            txtZeroPT100AD_C3_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C4_Linha.Text = ""
            txtZeroPT100AD_C4_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C5_Linha.Text = ""
            txtZeroPT100AD_C5_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C6_Linha.Text = ""
            txtZeroPT100AD_C6_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C7_Linha.Text = ""
            txtZeroPT100AD_C7_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C8_Linha.Text = ""
            txtZeroPT100AD_C8_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C9_Linha.Text = ""
            txtZeroPT100AD_C9_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C10_Linha.Text = ""
            txtZeroPT100AD_C10_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C11_Linha.Text = ""
            txtZeroPT100AD_C11_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C12_Linha.Text = ""
            txtZeroPT100AD_C12_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C13_Linha.Text = ""
            txtZeroPT100AD_C13_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C14_Linha.Text = ""
            txtZeroPT100AD_C14_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C15_Linha.Text = ""
            txtZeroPT100AD_C15_Linha.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C16_Linha.Text = ""
            txtZeroPT100AD_C16_Linha.BackColor = System.Drawing.SystemColors.Control


            ' PT100 correction boxes for all sixteen channels. This is the last group, so after it
            ' every listed field is empty.
            txtCorrPT100_800_C1.Text = ""
            txtCorrPT100_800_C1.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C2.Text = ""
            txtCorrPT100_800_C2.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C3.Text = ""
            txtCorrPT100_800_C3.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C4.Text = ""
            txtCorrPT100_800_C4.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C5.Text = ""
            txtCorrPT100_800_C5.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C6.Text = ""
            txtCorrPT100_800_C6.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C7.Text = ""
            txtCorrPT100_800_C7.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C8.Text = ""
            txtCorrPT100_800_C8.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C9.Text = ""
            txtCorrPT100_800_C9.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C10.Text = ""
            txtCorrPT100_800_C10.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C11.Text = ""
            txtCorrPT100_800_C11.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C12.Text = ""
            txtCorrPT100_800_C12.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C13.Text = ""
            txtCorrPT100_800_C13.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C14.Text = ""
            txtCorrPT100_800_C14.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C15.Text = ""
            txtCorrPT100_800_C15.BackColor = System.Drawing.SystemColors.Control

            txtCorrPT100_800_C16.Text = ""
            txtCorrPT100_800_C16.BackColor = System.Drawing.SystemColors.Control

        Else
            intResultado = intResultado
        End If
    End Sub

    Private Sub txtCorrPT100mA_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub txtZeroSaidaAna_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZeroSaidaAna.TextChanged

    End Sub

    ''' <summary>
    ''' Builds one eight-character frame and appends it to the shared gAsyncCmmdSend queue. The
    ''' frame has the device id, "@", the two halves of gintSenhaCalibWUI211, the bytes 18 and 2,
    ''' and two zero characters. It only queues the entry; it does not send it or wait for a reply
    ''' here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim lngCntrCmmd As Long = 0
        Dim strCommand As String = ""
        Dim strMSG As String = ""
        Dim strHEX As String = ""

        ' While polling is active the command is refused. The user sees the message chosen by
        ' index 133 offset by gintLanguage, so each language's text sits at a fixed distance from
        ' 133.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        ' Bit 0 of gintOnLineStatus gates the command. For example, 3 And 1 = 1 lets it through,
        ' while 2 And 1 = 0 skips it. When the bit is clear nothing is queued and no message is
        ' shown.
        If (gintOnLineStatus And 1) <> 0 Then

            Dim sMsg As String = ""

            ' The new entry goes one past the current upper bound. For example, an array with
            ' bounds 0 to 4 gets its new entry at index 5.
            lngCntrCmmd = UBound(gAsyncCmmdSend) + 1
            ' ReDim Preserve keeps the entries already queued and adds one slot at the end.
            ' Without Preserve, every pending command in gAsyncCmmdSend would be wiped.
            ReDim Preserve gAsyncCmmdSend(lngCntrCmmd)

            ' Two zero characters fill the end of the frame, giving 1 + 1 + 2 + 2 + 2 = 8
            ' characters in total.
            sMsg = ChrW(0) & ChrW(0)
            ' gintSenhaCalibWUI211 is split big-endian into a high and a low part. For 1000: 1000
            ' \ 256 = 3 and 1000 Mod 256 = 232, so the frame carries 3 and then 232. Both parts
            ' fall in 0 to 255 only while the value lies in 0 to 65535.
            strMSG = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(2) & sMsg
            ' The finished frame is stored as the entry's buffer; all later fields of this entry
            ' are set on the same new index.
            gAsyncCmmdSend(lngCntrCmmd).Buffer = strMSG
            ' The timeout is stored per entry alongside the buffer, so each queued command carries
            ' its own value of 1000.
            gAsyncCmmdSend(lngCntrCmmd).TimeOut = 1000
            ' CommandIndex 46 is recorded with this frame. It is the only part of the entry,
            ' besides the sixth frame character, that differs from the channel command below.
            gAsyncCmmdSend(lngCntrCmmd).CommandIndex = 46
        End If

    End Sub

    ''' <summary>
    ''' Queues the same kind of eight-character frame as Button2_Click. The sixth character is 1
    ''' instead of 2, and CommandIndex is 45 instead of 46.
    ''' </summary>
    Private Sub cmdCorrPT100mAC2_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim lngCntrCmmd As Long = 0
        Dim strCommand As String = ""
        Dim strMSG As String = ""
        Dim strHEX As String = ""

        ' Same polling guard: the localized message at 133 + gintLanguage is shown and the handler
        ' returns before touching the queue.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        ' Same bit-0 online check. With the bit clear the handler ends silently and the queue is
        ' unchanged.
        If (gintOnLineStatus And 1) <> 0 Then
            Dim sMsg As String = ""

            ' Appends one slot after the last queued command, keeping the existing entries through
            ' ReDim Preserve on the next line.
            lngCntrCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCntrCmmd)

            sMsg = ChrW(0) & ChrW(0)
            ' Only the byte after Chr(18) differs from the other handler's frame (1 here, 2
            ' there). The id, "@", the two-part gintSenhaCalibWUI211 value and the trailing zeros
            ' are built identically.
            strMSG = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(1) & sMsg
            gAsyncCmmdSend(lngCntrCmmd).Buffer = strMSG
            gAsyncCmmdSend(lngCntrCmmd).TimeOut = 1000
            ' CommandIndex 45 pairs with this frame, just as 46 pairs with the frame built in
            ' Button2_Click.
            gAsyncCmmdSend(lngCntrCmmd).CommandIndex = 45
        End If

    End Sub


End Class
