Option Strict Off
Imports Xunit
Imports Garravel
Imports System.Windows.Forms
Public Class FamaDebugTests
    <Fact>
    Public Sub Dbg()
        AbreModelo(24, "WUC211", 1)
        Garravel.My.MyProject.Forms.frmMain.Sub_EnableMenusStart(True)
        gobjFileStatus.FileOpened = True
        DefineValor("WUC211_Config", "ENGHI", 750)
        gobjFileStatus.FileSaved = True
        gobjFileStatus.Modified = False
        Dim s As String = ""
        Dim objTela As frmOnline = Garravel.My.MyProject.Forms.frmOnline
        Using objDevice As New DispositivoStandIn(24)
            objTela.Show()
            objTela.optEndereco.Checked = True
            objTela.nUpDownEndereco.Value = 1
            s &= String.Join("|", ProgramaTeste.FechaCaixas(Sub() objTela.cmdProcurar_Click(objTela.cmdProcurar, EventArgs.Empty)))
            objTela.dgViewScan.CurrentCell = objTela.dgViewScan.Rows(0).Cells(0)
            s &= String.Join("|", ProgramaTeste.FechaCaixas(Sub() objTela.cmdDwl.PerformClick()))
            Mod_Comm.gintOnLineStatus = 0
            Garravel.My.MyProject.Forms.frmMain.sub_GoOffline()
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList() : If f.Name.StartsWith("frmWUC211") Then f.Close()
            Next
            DefineValor("WUC211_Config", "ENGHI", 0)
            gobjFileStatus.FileSaved = True
            gobjFileStatus.Modified = False
            objTela.Show()
            objTela.dgViewScan.CurrentCell = objTela.dgViewScan.Rows(0).Cells(0)
            s &= String.Join("|", ProgramaTeste.FechaCaixas(Sub() objTela.cmdUpl.PerformClick()))
            Mod_Comm.gintOnLineStatus = 0
            Garravel.My.MyProject.Forms.frmMain.sub_GoOffline()
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList() : If f.Name.StartsWith("frmWUC211") Then f.Close()
            Next
            s &= objDevice.Registro().Replace(vbLf, " ## ")
        End Using
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("WUC211_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do Until rs.EOF
            s &= " " & rs.Fields("Mnemonico").Value & "=" & rs.Fields("Valor").Value
            rs.MoveNext()
        Loop
        rs.Close()
        Assert.True(False, s)
    End Sub
End Class
