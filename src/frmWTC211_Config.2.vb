' Configuration window for five channels that keeps its per-channel designer controls in arrays,
' so code can reach a control by channel index instead of by name. The constructor attaches the
' form to the MDI parent, fills the arrays, and then runs the setup, control-update and alarm-grid
' routines in that order. The alarm-grid routine reads two relay masks from the equipment's
' configuration table in Trab.mdb and writes one row per channel showing whether each relay is set
' for it.
Partial Public Class frmWTC211_Config
    Inherits System.Windows.Forms.Form

    'Variaveis para Manipulaçao dos Controles
    Dim fcmbTipoSensor(0 To 4) As ComboBox
    ''' <summary>
    ''' Each single-dimension control array holds one entry per channel, with index 0 for C1 through
    ''' index 4 for C5.
    ''' </summary>
    Dim fnUpDowOffSet(0 To 4) As NumericUpDown
    Dim fcmbPontoDecimal(0 To 4) As ComboBox
    Dim fnUpDowIndMax(0 To 4) As NumericUpDown
    Dim fnUpDowIndMin(0 To 4) As NumericUpDown
    Dim fnUDFiltroEntrada(0 To 4) As NumericUpDown
    Dim fcmbTipoBurnOut(0 To 4) As ComboBox
    Dim fnUpDowBOLow(0 To 4) As NumericUpDown
    Dim fnUpDowBOHigh(0 To 4) As NumericUpDown

    ''' <summary>
    ''' Alarm arrays are indexed (alarm, channel); the constructor fills only alarm rows 1 and 2, so
    ''' row 0 stays Nothing and must not be dereferenced.
    ''' </summary>
    Dim fcmbCondAlarme(0 To 2, 0 To 4) As ComboBox
    Dim fUpDowHisterese(0 To 2, 0 To 4) As NumericUpDown
    Dim fUpDowTEspera1(0 To 2, 0 To 4) As NumericUpDown
    Dim fUpDowTEspera2(0 To 2, 0 To 4) As NumericUpDown
    Dim fUpDowSetPoint(0 To 2, 0 To 4) As NumericUpDown

    'canal p/ visualização
    Dim fintCanal As Integer = 1
    ''' <summary>
    ''' One integer per channel, using the same 0 to 4 channel index as the control arrays.
    ''' </summary>
    Dim fintPDecimal(0 To 4) As Integer

    Dim sObjBussinesWTC211 As New cls_Business_WTC211
    Dim fblnCameFromAjustaMaxMinLin As Boolean = False

    ''' <summary>
    ''' Bounds 0 To 20 give 21 elements, and none of them is created here.
    ''' </summary>
    Dim fdgvAuxLin(0 To 20) As LinAux

    Private Sub frmWTC211_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    'Construtor da Janela
    Public Sub New()

        'Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

        'Add qualquer inicialização depois da chamada InitializeComponent().
        Me.MdiParent = frmMain
        ' The form is attached to frmMain as its MDI child, and frmMain is shown before any of the
        ' controls below are wired.
        frmMain.Show()

        ' Each channel's block fills alarm 1 and alarm 2 for that channel, matching the designer
        ' suffix _Cn to channel index n-1.
        fcmbCondAlarme(1, 0) = cmbAlarme1_C1
        fcmbCondAlarme(2, 0) = cmbAlarme2_C1

        fUpDowHisterese(1, 0) = nUpDowHisterese1_C1
        fUpDowHisterese(2, 0) = nUpDowHisterese2_C1

        fUpDowTEspera1(1, 0) = nUpDowA1TEspera1_C1
        fUpDowTEspera1(2, 0) = nUpDowA2TEspera1_C1

        fUpDowTEspera2(1, 0) = nUpDowA1TEspera2_C1
        fUpDowTEspera2(2, 0) = nUpDowA2TEspera2_C1

        fUpDowSetPoint(1, 0) = nUpDowSetPoint1_C1
        fUpDowSetPoint(2, 0) = nUpDowSetPoint2_C1

        '---
        fcmbCondAlarme(1, 1) = cmbAlarme1_C2
        fcmbCondAlarme(2, 1) = cmbAlarme2_C2

        fUpDowHisterese(1, 1) = nUpDowHisterese1_C2
        fUpDowHisterese(2, 1) = nUpDowHisterese2_C2

        fUpDowTEspera1(1, 1) = nUpDowA1TEspera1_C2
        fUpDowTEspera1(2, 1) = nUpDowA2TEspera1_C2

        fUpDowTEspera2(1, 1) = nUpDowA1TEspera2_C2
        fUpDowTEspera2(2, 1) = nUpDowA2TEspera2_C2

        fUpDowSetPoint(1, 1) = nUpDowSetPoint1_C2
        fUpDowSetPoint(2, 1) = nUpDowSetPoint2_C2

        '---
        fcmbCondAlarme(1, 2) = cmbAlarme1_C3
        fcmbCondAlarme(2, 2) = cmbAlarme2_C3

        fUpDowHisterese(1, 2) = nUpDowHisterese1_C3
        fUpDowHisterese(2, 2) = nUpDowHisterese2_C3

        fUpDowTEspera1(1, 2) = nUpDowA1TEspera1_C3
        fUpDowTEspera1(2, 2) = nUpDowA2TEspera1_C3

        fUpDowTEspera2(1, 2) = nUpDowA1TEspera2_C3
        fUpDowTEspera2(2, 2) = nUpDowA2TEspera2_C3

        fUpDowSetPoint(1, 2) = nUpDowSetPoint1_C3
        fUpDowSetPoint(2, 2) = nUpDowSetPoint2_C3

        '-----------
        fcmbCondAlarme(1, 3) = cmbAlarme1_C4
        fcmbCondAlarme(2, 3) = cmbAlarme2_C4

        fUpDowHisterese(1, 3) = nUpDowHisterese1_C4
        fUpDowHisterese(2, 3) = nUpDowHisterese2_C4

        fUpDowTEspera1(1, 3) = nUpDowA1TEspera1_C4
        fUpDowTEspera1(2, 3) = nUpDowA2TEspera1_C4

        fUpDowTEspera2(1, 3) = nUpDowA1TEspera2_C4
        fUpDowTEspera2(2, 3) = nUpDowA2TEspera2_C4

        fUpDowSetPoint(1, 3) = nUpDowSetPoint1_C4
        fUpDowSetPoint(2, 3) = nUpDowSetPoint2_C4

        '----------
        fcmbCondAlarme(1, 4) = cmbAlarme1_C5
        fcmbCondAlarme(2, 4) = cmbAlarme2_C5

        fUpDowHisterese(1, 4) = nUpDowHisterese1_C5
        fUpDowHisterese(2, 4) = nUpDowHisterese2_C5

        fUpDowTEspera1(1, 4) = nUpDowA1TEspera1_C5
        fUpDowTEspera1(2, 4) = nUpDowA2TEspera1_C5

        fUpDowTEspera2(1, 4) = nUpDowA1TEspera2_C5
        fUpDowTEspera2(2, 4) = nUpDowA2TEspera2_C5

        fUpDowSetPoint(1, 4) = nUpDowSetPoint1_C5
        fUpDowSetPoint(2, 4) = nUpDowSetPoint2_C5
        '------

        'start de vetor de Controls
        fcmbTipoSensor(0) = cmbTipoSensor_C1
        fcmbTipoSensor(1) = cmbTipoSensor_C2
        fcmbTipoSensor(2) = cmbTipoSensor_C3
        fcmbTipoSensor(3) = cmbTipoSensor_C4
        fcmbTipoSensor(4) = cmbTipoSensor_C5
        fnUpDowOffSet(0) = nUpDowOffSet_C1
        fnUpDowOffSet(1) = nUpDowOffSet_C2
        fnUpDowOffSet(2) = nUpDowOffSet_C3
        fnUpDowOffSet(3) = nUpDowOffSet_C4
        fnUpDowOffSet(4) = nUpDowOffSet_C5
        fcmbPontoDecimal(0) = cmbPontoDecimal_C1
        fcmbPontoDecimal(1) = cmbPontoDecimal_C2
        fcmbPontoDecimal(2) = cmbPontoDecimal_C3
        fcmbPontoDecimal(3) = cmbPontoDecimal_C4
        fcmbPontoDecimal(4) = cmbPontoDecimal_C5
        fnUpDowIndMax(0) = nUpDowIndMax_C1
        fnUpDowIndMax(1) = nUpDowIndMax_C2
        fnUpDowIndMax(2) = nUpDowIndMax_C3
        fnUpDowIndMax(3) = nUpDowIndMax_C4
        fnUpDowIndMax(4) = nUpDowIndMax_C5
        fnUpDowIndMin(0) = nUpDowIndMin_C1
        fnUpDowIndMin(1) = nUpDowIndMin_C2
        fnUpDowIndMin(2) = nUpDowIndMin_C3
        fnUpDowIndMin(3) = nUpDowIndMin_C4
        fnUpDowIndMin(4) = nUpDowIndMin_C5

        fnUDFiltroEntrada(0) = nUDFiltroEntrada_C1
        fnUDFiltroEntrada(1) = nUDFiltroEntrada_C2
        fnUDFiltroEntrada(2) = nUDFiltroEntrada_C3
        fnUDFiltroEntrada(3) = nUDFiltroEntrada_C4
        fnUDFiltroEntrada(4) = nUDFiltroEntrada_C5

        fcmbTipoBurnOut(0) = cmbTipoBurnOut_C1
        fcmbTipoBurnOut(1) = cmbTipoBurnOut_C2
        fcmbTipoBurnOut(2) = cmbTipoBurnOut_C3
        fcmbTipoBurnOut(3) = cmbTipoBurnOut_C4
        fcmbTipoBurnOut(4) = cmbTipoBurnOut_C5
        fnUpDowBOLow(0) = nUpDowBOLow_C1
        fnUpDowBOLow(1) = nUpDowBOLow_C2
        fnUpDowBOLow(2) = nUpDowBOLow_C3
        fnUpDowBOLow(3) = nUpDowBOLow_C4
        fnUpDowBOLow(4) = nUpDowBOLow_C5
        fnUpDowBOHigh(0) = nUpDowBOHigh_C1
        fnUpDowBOHigh(1) = nUpDowBOHigh_C2
        fnUpDowBOHigh(2) = nUpDowBOHigh_C3
        fnUpDowBOHigh(3) = nUpDowBOHigh_C4
        fnUpDowBOHigh(4) = nUpDowBOHigh_C5
        '--------------------------

        Sub_InicializaWTC211()

        ' The arrays are already filled when these three calls run, so they find controls rather
        ' than Nothing; these calls must stay after the assignments above.
        FunBlnUpdateControlsWTC211()

        Sub_AtualizaGridAlarmeWTC211()
    End Sub

    ''' <summary>
    ''' Rebuilds the output grid from stored configuration and runs again every time it is called,
    ''' so it can refresh the grid after changes.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeWTC211()

        Dim lngID As Integer
        Dim sEqui As String = ""
        ' The ID and equipment name come back through ByRef arguments. This call runs before On
        ' Error is set, so its errors are not handled by the handler below.
        Sub_GetIDandNomeEqui(lngID, sEqui)

        Dim sAlarme As String = "", nCanal As Integer, num As Integer
        Dim sRele_1 As String = "", sRele_2 As String = ""

        On Error GoTo ErrorHandler

        ' The grid is cleared first, so repeated calls replace the rows instead of adding to them.
        Me.dgViewSaida.Rows.Clear()

        Dim strQry As String = ""
        ' The table name is the equipment name followed by _Config, in brackets; doubling any ]
        ' keeps a name such as A]B a single identifier, [A]]B_Config].
        strQry = "SELECT * FROM [" & Replace(sEqui, "]", "]]") & "_Config] " & _
        "WHERE Mnemonico = 'MA11' ;"

        ' Both relay values are read as Single from the Mnemonico lookup and later rounded with
        ' CInt. CInt uses banker's rounding, so 2.5 becomes 2 and 3.5 becomes 4.
        Dim sngValueRele1 As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQry, "Mnemonico")

        strQry = "SELECT * FROM [" & Replace(sEqui, "]", "]]") & "_Config] " & _
       "WHERE Mnemonico = 'MA22' ;"

        Dim sngValueRele2 As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQry, "Mnemonico")

        ' Channels run 0 to 4, and the loop index is both the bit position tested and the number
        ' shown in the row label.
        For nCanal = 0 To 4

            ' A zero mask skips the bit test and gives the same text, entry 89, that an unset bit
            ' gives.
            If sngValueRele1 = 0 Then
                sRele_1 = GetStrings(89 + gintLanguage)
            Else
                ' Relay 1 uses text entry 90 when its bit is set and relay 2 uses entry 91, so the
                ' two columns show different labels.
                If IsBitSet(CInt(sngValueRele1), nCanal) Then
                    sRele_1 = GetStrings(90 + gintLanguage)
                Else
                    sRele_1 = GetStrings(89 + gintLanguage)
                End If
            End If

            If sngValueRele2 = 0 Then
                sRele_2 = GetStrings(89 + gintLanguage)
            Else
                If IsBitSet(CInt(sngValueRele2), nCanal) Then
                    sRele_2 = GetStrings(91 + gintLanguage)
                Else
                    sRele_2 = GetStrings(89 + gintLanguage)
                End If
            End If

            ' Text indexes are a base entry plus gintLanguage. The label adds the zero-based
            ' channel number, so the labels end in 0 through 4, not 1 through 5.
            sAlarme = GetStrings(92 + gintLanguage) & CStr(nCanal)
            ' The cell order alarm, relay 1, relay 2 must match the column order of dgViewSaida.
            Dim adress As String() = {sAlarme, sRele_1, sRele_2}
            Me.dgViewSaida.Rows.Add(adress)

        Next nCanal

        ' Exit Sub keeps a successful run from falling into the handler.
        Exit Sub
ErrorHandler:

        ' An error partway through the loop leaves the rows already added in the grid and shows
        ' only this generic message.
        MsgBox("Error unexpected.", MsgBoxStyle.Critical)

    End Sub

End Class
