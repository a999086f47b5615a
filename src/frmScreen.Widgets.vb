Option Compare Text

Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Widget kinds of a user screen: the Tipo column of TelaControleDef (1 flow meter "Meter_S_",
    ''' 2 current meter "Meter_I_", 3 "Termo_", 4 "Gauge_V_", 5 "Stop_").
    ''' </summary>
    Private Enum eTipoControlesTelaCusto
        Analog_Meter = 1
        Meter = 2
        Thermometro = 3
        Gauge = 4
        StopLigth = 5
    End Enum

    ''' <summary>
    ''' Instances of each widget kind a screen holds (Instancia 1 to this number), hidden until a
    ''' TelaControleDef row shows one.
    ''' </summary>
    Private Const cintInstanciasPorTipo As Integer = 8

    ''' <summary>
    ''' Choosing a kind in the widget list places the first instance of that kind not yet on this
    ''' screen: its TelaControleDef row is added (not animated until frmScreenMenu binds it) and
    ''' Sub_ShowControls shows it.
    ''' </summary>
    Private Sub ImageListBoxControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageListBoxControl1.SelectedIndexChanged
        Dim intTipo As Integer = ImageListBoxControl1.SelectedIndex + 1
        Dim stSplit() As String = Me.Name.Split("_")
        Dim intTela As Integer
        Dim intInstancia As Integer
        Dim qdfQuery As DAO.QueryDef
        Dim rs As DAO.Recordset
        Dim blnLivre As Boolean

        If intTipo < eTipoControlesTelaCusto.Analog_Meter Or intTipo > eTipoControlesTelaCusto.StopLigth Then Exit Sub
        If Not IsNumeric(stSplit(stSplit.GetUpperBound(0))) Then Exit Sub
        intTela = CInt(stSplit(stSplit.GetUpperBound(0)))

        For intInstancia = 1 To cintInstanciasPorTipo
            qdfQuery = gdbTrab.CreateQueryDef("", "PARAMETERS pTela Long, pTipo Long, pInst Long; " & _
                "SELECT * FROM TelaControleDef WHERE IndiceTela = pTela AND Tipo = pTipo AND Instancia = pInst ;")
            qdfQuery.Parameters("pTela").Value = intTela
            qdfQuery.Parameters("pTipo").Value = intTipo
            qdfQuery.Parameters("pInst").Value = intInstancia
            rs = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
            blnLivre = rs.EOF
            rs.Close()
            If blnLivre Then
                qdfQuery = gdbTrab.CreateQueryDef("", "PARAMETERS pTela Long, pTipo Long, pInst Long, pX Long, pY Long; " & _
                    "INSERT INTO TelaControleDef (IndiceTela, Tipo, Instancia, X, Y, SizeX, SizeY, Habilitado, NVar, [Max], [Min]) " & _
                    "VALUES (pTela, pTipo, pInst, pX, pY, 160, 160, 0, 'Var', 100, 0) ;")
                qdfQuery.Parameters("pTela").Value = intTela
                qdfQuery.Parameters("pTipo").Value = intTipo
                qdfQuery.Parameters("pInst").Value = intInstancia
                qdfQuery.Parameters("pX").Value = 10 + 20 * (intInstancia - 1)
                qdfQuery.Parameters("pY").Value = 10 + 20 * (intTipo - 1)
                qdfQuery.Execute()
                ginSelectScreeen = intTela
                Sub_ShowControls()
                Exit For
            End If
        Next
        ' Cleared so the same kind can be chosen again.
        ImageListBoxControl1.SelectedIndex = -1
    End Sub

End Class
