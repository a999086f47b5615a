' Handles the events of an instrument configuration form: the retransmission outputs, the alarm
' setpoints, a password command, and two linearization grids, RS and XS. Combo handlers drive each
' other. Choosing a retransmitted variable sets the matching reference combo and locks or unlocks
' it. The reference choice then decides whether the output bounds are typed in or copied from the
' indicator limits. Grid edits first copy columns 1 and 2 of every row into the shared array
' fdgvAuxLin, then write shifted values back, so that array must have at least as many entries as
' the grid has rows. Device commands are only appended to the gAsyncCmmdSend queue, and sorting
' the XS table goes through a temporary DAO table in gdbTrab.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Data.OleDb

Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reference index 1 lets the user type the second output's low and high bounds. Any other
    ''' index locks them, and when the retransmitted variable is index 5 it copies the indicator
    ''' limits into them. The handler then compares the screen with the stored TRET value to decide
    ''' whether the document is marked as changed.
    ''' </summary>
    Private Sub cmbTRReferencia2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia2.SelectedIndexChanged
        'TRANSMISSORAS
        If cmbTRReferencia2.SelectedIndex = 1 Then
            nUDLowR2.Enabled = True
            nUDHighR2.Enabled = True
            'o limite min e maximo será feito pela calibração no software
        Else
            nUDLowR2.Enabled = False
            nUDHighR2.Enabled = False
            'atribuir os valores pegos pelos indicadores em fisica para a retrans
            If cmbVarRetr2.SelectedIndex = 5 Then
                ' Maximum, Minimum and DecimalPlaces are copied before Value, so the NumericUpDown
                ' checks the new value against the copied range and not the old one.
                nUDLowR2.Maximum = nUpDowIndMin.Maximum
                nUDLowR2.Minimum = nUpDowIndMin.Minimum
                nUDLowR2.DecimalPlaces = nUpDowIndMin.DecimalPlaces
                nUDLowR2.Value = nUpDowIndMin.Value
                nUDHighR2.Maximum = nUpDowIndMax.Maximum
                nUDHighR2.Minimum = nUpDowIndMax.Minimum
                nUDHighR2.DecimalPlaces = nUpDowIndMax.DecimalPlaces
                nUDHighR2.Value = nUpDowIndMax.Value
            End If
        End If
        Dim intFaixa As Integer = 0
        Dim intRef As Integer = 0
        Dim nID As Integer = 0, strEntrada As String = ""
        '----------------
        '----------------LE ID DO EQUIPAMENTO E MONTA STRING NOME CONFIG----------------------
        Call Sub_GetIDandNomeEqui(nID, strEntrada)
        ' The table name comes from the equipment name returned just above, for example
        ' "<name>_Config", and the row is picked by the fixed mnemonic TRET.
        Dim varSQL As String = "SELECT * FROM [" & strEntrada & "_Config]" & " WHERE Mnemonico = '" & "TRET" & "' ;"
        Dim intValor As Integer = 0
        intValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", varSQL, "Mnemonico")
        ' A focus test separates user choices from programmatic ones. When cmbVarRetr2's handler
        ' sets this combo's index, the combo is normally not focused, so no change is flagged.
        If cmbTRReferencia2.Focused = True Then
            ' The stored value packs two choices: bit 1 gives the range (normal or reverse) and
            ' bit 0 gives the reference. For example, 3 decodes to range 1 and reference 1. Values
            ' outside 0 to 3 leave both at 0.
            If intValor = &H0& Then
                intFaixa = 0 'NORMAL
                intRef = 0
            ElseIf intValor = &H1& Then
                intFaixa = 0 'NORMAL
                intRef = 1
            ElseIf intValor = &H2& Then
                intFaixa = 1 'REVER
                intRef = 0
            ElseIf intValor = &H3& Then
                intFaixa = 1 'REVER
                intRef = 1
            End If

            ' Either combo differing from the stored setting marks a change. For example, stored 2
            ' (range 1, reference 0) with the user picking reference 1 differs, so frmMain is
            ' told, but only when a file is open or has been saved.
            If (cmbTRFaixa2.SelectedIndex <> intFaixa) Or (cmbTRReferencia2.SelectedIndex <> intRef) Then
                If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub cmbTRFaixa2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa2.SelectedIndexChanged

    End Sub

    Private Sub nUpDwnLHigh2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub nUpDwnLLow2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tabRetrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabRetrans.Click

    End Sub

    ''' <summary>
    ''' Queues a command that carries the typed password. Nothing happens unless bit 0 of
    ''' gintOnLineStatus is set.
    ''' </summary>
    Private Sub cmdPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPassword.Click
        Dim Password As String
        If (gintOnLineStatus And 1) = 0 Then
            Exit Sub
        End If
        Password = InputBox("Please entry with a valid password:", "Password")
        ' With vbTextCompare the match ignores case. On a match, the typed text is stored into
        ' gintSenhaCalibWBT306 through implicit conversion, which Option Strict Off allows.
        If StrComp(Password, "9999", vbTextCompare) = 0 Then
            gintSenhaCalibWBT306 = Password
        Else
            MsgBox("Wrong password!", vbExclamation)
            Exit Sub
        End If

        ' This test comes after the password is stored, so a call with a null sender or argument
        ' still keeps the password but queues nothing.
        If sender Is Nothing Or e Is Nothing Then Exit Sub

        Dim nbytesBufferDTR As Integer = 4
        Dim strBuffer As String = Chr(&H0S) & Chr(&H0S) & Chr(&H0S) & Chr(&H0S)

        Dim lngIndex As Long
        Dim lngBuf As Long
        lngIndex = 0
        lngBuf = 0

        'Montagem do Buffer DTR
        Dim strTmp As String = ""
        lngIndex = 0
        ' UBound + 1 is the index of a new last slot. ReDim Preserve grows the queue by one and
        ' keeps the entries already waiting.
        lngBuf = UBound(gAsyncCmmdSend) + 1

        ReDim Preserve gAsyncCmmdSend(lngBuf)
        ' The frame is the ID byte, "@", the password's high byte (\ 256) and low byte (Mod 256),
        ' byte 55, then the four zero bytes. A value of 1000, for example, becomes bytes 3 and
        ' 232.
        strTmp = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(55) & strBuffer

        ' The entry is only filled in here; whatever code reads gAsyncCmmdSend sends it and
        ' applies the timeout.
        gAsyncCmmdSend(lngBuf).Buffer = strTmp
        gAsyncCmmdSend(lngBuf).TimeOut = 1000
        gAsyncCmmdSend(lngBuf).CommandIndex = 522


    End Sub

    Private Sub optMassaA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMassaA.CheckedChanged

    End Sub

    ''' <summary>
    ''' Every listed variable index forces reference index 1. Indices 0 to 4 lock the reference
    ''' combo, while 5 and 6 leave it editable. An index outside 0 to 6, including -1, leaves the
    ''' combo as it is.
    ''' </summary>
    Private Sub cmbVarRetr1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarRetr1.SelectedIndexChanged
        Select Case cmbVarRetr1.SelectedIndex
            Case 0
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 1
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 2
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 3
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 4
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 5
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = True
            Case 6
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = True

        End Select

        ' The group box depends on both outputs, so both variable handlers repeat this test. That
        ' way it reflects the current state of the two combos whichever one changed.
        If ((cmbVarRetr1.SelectedIndex = 6) Or (cmbVarRetr2.SelectedIndex = 6)) Then
            gbRetVal.Enabled = True
        Else
            gbRetVal.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' For variable index 5, the first setpoint is limited to the indicator range, with the lower
    ''' of the two limits as Minimum. For example, min 100 and max 0 give Minimum 0 and Maximum 100.
    ''' Any other variable gets the fixed range -30000 to 30000.
    ''' </summary>
    Private Sub cmbVarAlarm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarAlarm1.SelectedIndexChanged
        If cmbVarAlarm1.SelectedIndex = 5 Then
            If nUpDowIndMax.Value < nUpDowIndMin.Value Then
                nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
                nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            Else
                nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
                nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            End If
            '---------------------------


        Else
            nUpDowSetPoint1.Maximum = 30000
            nUpDowSetPoint1.Minimum = -30000

        End If
    End Sub

    Private Sub cmbVarRetr2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarRetr2.SelectedIndexChanged
        Select Case cmbVarRetr2.SelectedIndex
            Case 0
                ' Setting the index fires cmbTRReferencia2_SelectedIndexChanged when the index
                ' actually changes, which enables the manual bounds. Its focus test then keeps
                ' this programmatic change from marking the document.
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 1
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 2
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 3
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 4
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 5
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = True
            Case 6
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = True

        End Select

        If ((cmbVarRetr1.SelectedIndex = 6) Or (cmbVarRetr2.SelectedIndex = 6)) Then
            gbRetVal.Enabled = True
        Else
            gbRetVal.Enabled = False
        End If
    End Sub

    Private Sub nUpDowSetPoint1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowSetPoint1.ValueChanged

    End Sub

    ''' <summary>
    ''' Same rule as the first alarm: for variable index 5 the second setpoint follows the indicator
    ''' range in ascending order; otherwise it uses the fixed range -30000 to 30000.
    ''' </summary>
    Private Sub cmbVarAlarm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarAlarm2.SelectedIndexChanged
        If cmbVarAlarm2.SelectedIndex = 5 Then

            '---------------------------
            If nUpDowIndMax.Value < nUpDowIndMin.Value Then
                nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
                nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
            Else
                nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
                nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
            End If
            '---------------------------

        Else
            nUpDowSetPoint2.Maximum = 30000
            nUpDowSetPoint2.Minimum = -30000

        End If
    End Sub

    Private Sub optCtlrXSHabilita_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCtlrXSHabilita.CheckedChanged

    End Sub

    Private Sub nUpDowOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowOffSet.ValueChanged

    End Sub

    ''' <summary>
    ''' Applies the factor in txtFatorMulRS to the output column (cell 2) of every RS row. Multiply
    ''' changes every row. Add and subtract only touch rows whose input column (cell 1) is above 0.
    ''' For example, with factor 2, a row with input 0 and output 10 becomes 20 under multiply and
    ''' stays 10 under add.
    ''' </summary>
    Private Sub cmdFatorMul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFatorMulRS.Click
        Dim Dados As Single
        ' Non-numeric text is reset to 1 and nothing is applied.
        If IsNumeric(txtFatorMulRS.Text) = False Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulRS.Text = 1
            Exit Sub
        End If

        Try
            Dim LinhaAtual As Byte
            For LinhaAtual = 1 To dgViewLinRS.Rows.Count
                ' Dados is a Single, so each result passes through single precision before it is
                ' written back.
                Dados = dgViewLinRS.Rows(LinhaAtual - 1).Cells(2).Value

                If radioFatorMulRS.Checked = True Then
                    ' CDbl reads the factor text each time, so the factor is not cached across
                    ' rows.
                    dgViewLinRS.Rows(LinhaAtual - 1).Cells(2).Value = Dados * CDbl(txtFatorMulRS.Text)
                End If
                If (radioFatorAdiRS.Checked = True) And (dgViewLinRS.Rows(LinhaAtual - 1).Cells(1).Value > 0) Then
                    dgViewLinRS.Rows(LinhaAtual - 1).Cells(2).Value = Dados + CDbl(txtFatorMulRS.Text)
                End If
                If (radioFatorSubRS.Checked = True) And (dgViewLinRS.Rows(LinhaAtual - 1).Cells(1).Value > 0) Then
                    dgViewLinRS.Rows(LinhaAtual - 1).Cells(2).Value = Dados - CDbl(txtFatorMulRS.Text)
                End If
            Next LinhaAtual

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        dgViewLinRS.Update()
        ' The factor text goes back to 1, so a second click in multiply mode leaves the values as
        ' they are.
        txtFatorMulRS.Text = 1
    End Sub

    ''' <summary>
    ''' Same as the RS version, applied to the XS grid with its own factor box and radio buttons.
    ''' </summary>
    Private Sub cmdFatorMulXS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFatorMulXS.Click
        Dim Dados As Single
        If IsNumeric(txtFatorMulXS.Text) = False Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulXS.Text = 1
            Exit Sub
        End If

        Try
            Dim LinhaAtual As Byte
            For LinhaAtual = 1 To dgViewLinXS.Rows.Count
                Dados = dgViewLinXS.Rows(LinhaAtual - 1).Cells(2).Value

                If radioFatorMulXS.Checked = True Then
                    dgViewLinXS.Rows(LinhaAtual - 1).Cells(2).Value = Dados * CDbl(txtFatorMulXS.Text)
                End If
                If (radioFatorAdiXS.Checked = True) And (dgViewLinXS.Rows(LinhaAtual - 1).Cells(1).Value > 0) Then
                    dgViewLinXS.Rows(LinhaAtual - 1).Cells(2).Value = Dados + CDbl(txtFatorMulXS.Text)
                End If
                If (radioFatorSubXS.Checked = True) And (dgViewLinXS.Rows(LinhaAtual - 1).Cells(1).Value > 0) Then
                    dgViewLinXS.Rows(LinhaAtual - 1).Cells(2).Value = Dados - CDbl(txtFatorMulXS.Text)
                End If
            Next LinhaAtual

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        dgViewLinXS.Update()
        txtFatorMulXS.Text = 1
    End Sub

    ''' <summary>
    ''' All rows are copied first because the write pass reads neighbours it may already have
    ''' overwritten. Each row above the current row i takes the row below it, row i is zeroed, and
    ''' rows after i are untouched. For example, i=2 on [a,b,c,d] gives [b,c,0,d]. With no current
    ''' cell (i=-1), nothing is written.
    ''' </summary>
    Private Sub MnuAddLineUpXS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuAddLineUpXS.Click
        Dim i As Integer = dgViewLinXS.CurrentCellAddress.Y
        Dim j As Integer = dgViewLinXS.CurrentCellAddress.X
        If MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim AuxParam As New DataGridView
        Dim intCont As Integer
        For intCont = 0 To dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(intCont).sintLinIn = dgViewLinXS.Rows(intCont).Cells(1).Value
            fdgvAuxLin(intCont).sintLinOut = dgViewLinXS.Rows(intCont).Cells(2).Value
        Next intCont
        'copia novamente, agora todos os dados para cima
        For intCont = 0 To dgViewLinXS.Rows.Count - 1
            If intCont < i Then
                dgViewLinXS.Rows(intCont).Cells(1).Value = fdgvAuxLin(intCont + 1).sintLinIn
                dgViewLinXS.Rows(intCont).Cells(2).Value = fdgvAuxLin(intCont + 1).sintLinOut
            ElseIf intCont = i Then
                dgViewLinXS.Rows(intCont).Cells(1).Value = 0
                dgViewLinXS.Rows(intCont).Cells(2).Value = 0
            End If
        Next intCont
    End Sub

    Private Sub dgViewLinRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgViewLinRS.Click

    End Sub

    ''' <summary>
    ''' A right-click enables the RS popup items and attaches the RS menu to the grid.
    ''' </summary>
    Private Sub dgViewLinRS_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgViewLinRS.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Sub_HabilitaDesabilitaMenuPopUpRS(True)
            dgViewLinRS.ContextMenuStrip = MnuWBT306_AddLineRS
        End If
    End Sub

    Private Sub dgViewLinXS_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgViewLinXS.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Sub_HabilitaDesabilitaMenuPopUpXS(True)
            dgViewLinXS.ContextMenuStrip = MnuWBT306_AddLineXS
        End If
    End Sub

    Private Sub dgViewLinXS_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgViewLinXS.DragOver

    End Sub

    ''' <summary>
    ''' Writes the current cell's row and column to the console on each selection change.
    ''' </summary>
    Private Sub dgViewLinXS_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewLinXS.SelectionChanged
        Dim i As Integer = dgViewLinXS.CurrentCellAddress.Y
        Dim j As Integer = dgViewLinXS.CurrentCellAddress.X
        Console.WriteLine(i.ToString & " " & j.ToString)
    End Sub

    Private Sub dgViewLinXS_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewLinXS.MouseLeave

    End Sub

    ''' <summary>
    ''' Opens a zeroed row at the current row i and moves every later row down by one, so the last
    ''' row's values are dropped. For example, i=1 on [a,b,c,d] gives [a,0,b,c]. The copy taken
    ''' first keeps each row from reading a value already shifted.
    ''' </summary>
    Private Sub MnuAddLineDownXS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuAddLineDownXS.Click, cmdAddLineDownXS.Click
        Dim i As Integer = dgViewLinXS.CurrentCellAddress.Y
        Dim j As Integer = dgViewLinXS.CurrentCellAddress.X

        If MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Application.UseWaitCursor = True
        Dim AuxParam As New DataGridView
        Dim intCont As Integer
        For intCont = 0 To dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(intCont).sintLinIn = dgViewLinXS.Rows(intCont).Cells(1).Value
            fdgvAuxLin(intCont).sintLinOut = dgViewLinXS.Rows(intCont).Cells(2).Value
        Next
        For intCont = 0 To dgViewLinXS.Rows.Count - 1
            If intCont >= i Then
                If intCont = i Then
                    dgViewLinXS.Rows(intCont).Cells(1).Value = 0
                    dgViewLinXS.Rows(intCont).Cells(2).Value = 0
                ElseIf intCont > i Then
                    dgViewLinXS.Rows(intCont).Cells(1).Value = fdgvAuxLin(intCont - 1).sintLinIn
                    dgViewLinXS.Rows(intCont).Cells(2).Value = fdgvAuxLin(intCont - 1).sintLinOut
                End If
            End If
        Next
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Same shift as the XS "add line up", applied to the RS grid.
    ''' </summary>
    Private Sub MnuAddLineUpRS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim i As Integer = dgViewLinRS.CurrentCellAddress.Y
        Dim J As Integer = dgViewLinRS.CurrentCellAddress.X
        If MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim AuxParam As New DataGridView
        Dim intCont As Integer
        For intCont = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(intCont).sintLinIn = dgViewLinRS.Rows(intCont).Cells(1).Value
            fdgvAuxLin(intCont).sintLinOut = dgViewLinRS.Rows(intCont).Cells(2).Value
        Next intCont
        'copia novamente, agora todos os dados para cima
        For intCont = 0 To dgViewLinRS.Rows.Count - 1
            If intCont < i Then
                dgViewLinRS.Rows(intCont).Cells(1).Value = fdgvAuxLin(intCont + 1).sintLinIn
                dgViewLinRS.Rows(intCont).Cells(2).Value = fdgvAuxLin(intCont + 1).sintLinOut
            ElseIf intCont = i Then
                dgViewLinRS.Rows(intCont).Cells(1).Value = 0
                dgViewLinRS.Rows(intCont).Cells(2).Value = 0
            End If
        Next intCont
    End Sub

    ''' <summary>
    ''' Same shift as the XS "add line down", applied to the RS grid, without the wait cursor.
    ''' </summary>
    Private Sub MnuAddLineDownRS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim i As Integer = dgViewLinRS.CurrentCellAddress.Y
        Dim J As Integer = dgViewLinRS.CurrentCellAddress.X
        If MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim AuxParam As New DataGridView
        Dim intCont As Integer
        For intCont = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(intCont).sintLinIn = dgViewLinRS.Rows(intCont).Cells(1).Value
            fdgvAuxLin(intCont).sintLinOut = dgViewLinRS.Rows(intCont).Cells(2).Value
        Next intCont

        'copia novamente, agora todos os dados
        For intCont = 0 To dgViewLinRS.Rows.Count - 1
            If intCont >= i Then
                If intCont = i Then
                    dgViewLinRS.Rows(intCont).Cells(1).Value = 0
                    dgViewLinRS.Rows(intCont).Cells(2).Value = 0
                ElseIf intCont > i Then
                    dgViewLinRS.Rows(intCont).Cells(1).Value = fdgvAuxLin(intCont - 1).sintLinIn
                    dgViewLinRS.Rows(intCont).Cells(2).Value = fdgvAuxLin(intCont - 1).sintLinOut
                End If
            End If
        Next intCont

    End Sub

    ''' <summary>
    ''' Writes the value of txtCalReg40003XS into the input column of the current row after
    ''' confirmation. CInt rounds halves to even (2.5 becomes 2).
    ''' </summary>
    Private Sub MnuAddValorXS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuAddValorXS.Click, cmdAddValorXS.Click
        Dim i As Integer = dgViewLinXS.CurrentCellAddress.Y
        Dim j As Integer = dgViewLinXS.CurrentCellAddress.X
        ' CurrentCellAddress.Y is -1 when there is no current cell; that case and non-numeric text
        ' both stop here before any conversion.
        If i < 0 OrElse Not IsNumeric(txtCalReg40003XS.Text) Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If MsgBox(GetStrings(533 + gintLanguage) & " " & txtCalReg40003XS.Text & " " & GetStrings(534 + gintLanguage) & " " & i + 1 & " " & GetStrings(535 + gintLanguage) & " " & dgViewLinXS.Columns(1).HeaderText & ". " & GetStrings(536 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        Else
            dgViewLinXS.Rows(i).Cells(1).Value = CInt(txtCalReg40003XS.Text)
        End If
    End Sub

    Private Sub MnuAddValorRS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim i As Integer = dgViewLinRS.CurrentCellAddress.Y
        Dim j As Integer = dgViewLinRS.CurrentCellAddress.X

        ' The prompt shows the row number as i + 1, counting from 1, and writes into the RS input
        ' column after a Yes.
        If MsgBox(GetStrings(533 + gintLanguage) & " " & txtCalReg40004RS.Text & " " & GetStrings(537 + gintLanguage) & " " & i + 1 & " " & GetStrings(535 + gintLanguage) & " " & dgViewLinRS.Columns(1).HeaderText & ". " & GetStrings(536 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        Else
            dgViewLinRS.Rows(i).Cells(1).Value = CInt(txtCalReg40004RS.Text)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinAnaGrafico.Click
        frmWBT306_RepGrafLin.ShowDialog()
    End Sub

    ''' <summary>
    ''' Removes the current row's values by moving every later row up one and zeroing the last row.
    ''' For example, i=1 on [a,b,c,d] gives [a,c,d,0].
    ''' </summary>
    Private Sub MnuDelLineXS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuDelLineXS.Click, cmdDelLineXS.Click
        Dim i As Integer = dgViewLinXS.CurrentCellAddress.Y
        Dim j As Integer = dgViewLinXS.CurrentCellAddress.X

        If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Application.UseWaitCursor = True
        Dim AuxParam As New DataGridView
        Dim intCont As Integer
        For intCont = 0 To dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(intCont).sintLinIn = dgViewLinXS.Rows(intCont).Cells(1).Value
            fdgvAuxLin(intCont).sintLinOut = dgViewLinXS.Rows(intCont).Cells(2).Value
        Next
        For intCont = 0 To dgViewLinXS.Rows.Count - 1
            If intCont >= i Then
                If intCont < dgViewLinXS.Rows.Count - 1 Then
                    dgViewLinXS.Rows(intCont).Cells(1).Value = fdgvAuxLin(intCont + 1).sintLinIn
                    dgViewLinXS.Rows(intCont).Cells(2).Value = fdgvAuxLin(intCont + 1).sintLinOut
                Else
                    dgViewLinXS.Rows(intCont).Cells(1).Value = 0
                    dgViewLinXS.Rows(intCont).Cells(2).Value = 0
                End If
            End If
        Next

        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Sorts the first N rows of the XS grid by input value, keeping each input paired with its
    ''' output. N is asked from the user, with 15 offered as the default.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLIN_XS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuOrdenarCrescenteLIN_XS.Click, cmdOrdenarCrescenteLIN_XS.Click
        Dim NumPontosLinearizacao As Integer = 50
        Try
            ' Text that cannot become an Integer throws here and is caught below. The 1-based end
            ' point is then turned into the last 0-based row index.
            NumPontosLinearizacao = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            NumPontosLinearizacao = NumPontosLinearizacao - 1
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' An end point beyond the grid is refused. An end point of 0 or less gives a negative
        ' index, so no rows are copied or rewritten.
        If NumPontosLinearizacao > dgViewLinXS.Rows.Count - 1 Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Application.UseWaitCursor = True
        ' Any earlier XS_Temp table is dropped before a new one with the same name is appended.
        Call ModSub_DeletaTabela(gdbTrab, "XS_Temp")
        Dim NdefTable As DAO.TableDef
        NdefTable = New DAO.TableDef
        NdefTable.Name = "XS_Temp"
        Dim FieldClass As New DAO.FieldClass
        ' Both columns are 2-byte integers, so grid values are stored as integers.
        FieldClass.Name = "LINI_XS"
        FieldClass.Type = DAO.DataTypeEnum.dbInteger
        FieldClass.Size = 2
        NdefTable.Fields.Append(FieldClass)
        FieldClass = New DAO.FieldClass
        FieldClass.Name = "LINOUT_XS"
        FieldClass.Type = DAO.DataTypeEnum.dbInteger
        FieldClass.Size = 2
        NdefTable.Fields.Append(FieldClass)
        gdbTrab.TableDefs.Append(NdefTable)

        Dim rst As DAO.Recordset = gdbTrab.OpenRecordset("XS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' N was checked above against the grid's row count; this block has no Try.
        For i As Integer = 0 To NumPontosLinearizacao
            rst.AddNew()
            rst.Fields("LINI_XS").Value = dgViewLinXS.Rows(i).Cells(1).Value
            rst.Fields("LINOUT_XS").Value = dgViewLinXS.Rows(i).Cells(2).Value
            rst.Update(1, False)
        Next

        rst.Close()

        ' Only the first N rows are rewritten in ascending input order, and rows after them keep
        ' their values. For example, end point 3 with inputs [30,10,20,5] gives [10,20,30,5].
        ' XS_Temp stays in gdbTrab until the next sort drops it.
        Dim Sql As String = "SELECT * FROM XS_Temp ORDER BY LINI_XS ASC ;"

        rst = gdbTrab.OpenRecordset(Sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rst.EOF = False Then
            Dim i As Integer = 0
            While rst.EOF = False
                ' Input and output come from the same record, so each pair moves together.
                dgViewLinXS.Rows(i).Cells(1).Value = rst.Fields("LINI_XS").Value
                dgViewLinXS.Rows(i).Cells(2).Value = rst.Fields("LINOUT_XS").Value

                rst.MoveNext()
                i = i + 1
            End While
        End If

        rst.Close()

        Application.UseWaitCursor = False
    End Sub


End Class
