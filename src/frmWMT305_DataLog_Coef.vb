Option Compare Text

''' <summary>
''' Coeficientes de compensação de temperatura por número de série (tabela _TEMPCOMPV2 do Trab.mdb),
''' editados sem o equipamento conectado; o data log os usa em cmdCompTempDefa.
''' </summary>
Public Class frmWMT305_DataLog_Coef

    Private ReadOnly fstrCampos() As String = {"SERIAL_NUMBER", _
        "COEFTEMP_F1_A", "COEFTEMP_F1_B", "COEFTEMP_F1_C", "COEFTEMP_F1_D", _
        "COEFTEMP_F2_A", "COEFTEMP_F2_B", "COEFTEMP_F2_C", "COEFTEMP_F2_D"}

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = My.Forms.frmMain
    End Sub

    Private Function FunStr_Tabela() As String
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        Return strNomeEqui & "_TEMPCOMPV2"
    End Function

    Private Sub frmWMT305_DataLog_Coef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgCoef.Columns.Clear()
        For Each strCampo As String In fstrCampos
            dgCoef.Columns.Add(strCampo, strCampo)
        Next
        Try
            Dim rsCoef As DAO.Recordset = gdbTrab.OpenRecordset(FunStr_Tabela(), DAO.RecordsetTypeEnum.dbOpenDynaset)
            While Not rsCoef.EOF
                Dim objLinha(fstrCampos.Length - 1) As Object
                For i As Integer = 0 To fstrCampos.Length - 1
                    objLinha(i) = rsCoef.Fields(fstrCampos(i)).Value
                Next
                dgCoef.Rows.Add(objLinha)
                rsCoef.MoveNext()
            End While
            rsCoef.Close()
        Catch ex As Exception
            MsgBox("Não foi possível ler os coeficientes: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Grava cada linha da grade na linha do mesmo número de série, ou numa linha nova.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Try
            For Each row As DataGridViewRow In dgCoef.Rows
                If row.IsNewRow OrElse Not IsNumeric(row.Cells(0).Value) Then Continue For
                Dim qdfQuery As DAO.QueryDef = gdbTrab.CreateQueryDef("", "PARAMETERS pSerial Long; SELECT * FROM [" & FunStr_Tabela() & "] WHERE SERIAL_NUMBER = pSerial ;")
                qdfQuery.Parameters("pSerial").Value = CInt(row.Cells(0).Value)
                Dim rsCoef As DAO.Recordset = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rsCoef.EOF Then rsCoef.AddNew() Else rsCoef.Edit()
                For i As Integer = 0 To fstrCampos.Length - 1
                    rsCoef.Fields(fstrCampos(i)).Value = Val(CStr(row.Cells(i).Value))
                Next
                rsCoef.Update()
                rsCoef.Close()
            Next
            frmMain.Sub_IndicarMudanca(True)
        Catch ex As Exception
            MsgBox("Não foi possível gravar os coeficientes: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

End Class
