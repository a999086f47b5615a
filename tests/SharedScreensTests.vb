Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' The shared screens: the calibration log that the calibration screens write through frmADLogger,
''' and the response-delay rules of frmCommPrm's change of a device's own comm parameters.
''' </summary>
Public Class SharedScreensTests

    ''' <summary>
    ''' A calibration screen logs a serial number's AD values: the first record is added with the
    ''' operator's name, a second calibration of the same serial updates that record.
    ''' </summary>
    <Fact>
    Public Sub AdLog_Serial_FirstRecordIsAddedThenUpdated()
        Dim strBanco As String = CopiaBanco("ADLog.mdb")
        Mod_General.strADLogDBPath = strBanco

        NaThreadDeTela(
            Sub()
                Dim objLogger As New frmADLogger()
                objLogger.loggedNome = "Ana"
                objLogger.loggedSobrenome = "Lima"
                objLogger.WUI101_ADLog(4711, 1, "VERDE", 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, "2.9.0", "1.0")
                objLogger.WUI101_ADLog(4711, 0, "VERMELHO", 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 99, "2.9.1", "1.0")
            End Sub)

        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strBanco)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM WUI101Log WHERE Serial = 4711")
            Assert.False(rs.EOF)
            Assert.Equal("VERMELHO", CStr(rs.Fields("Cor").Value))
            Assert.Equal(99, CInt(rs.Fields("Span PT100 AD").Value))
            Assert.Equal("2.9.1", CStr(rs.Fields("Firmware Version").Value))
            Assert.Equal("Ana Lima", CStr(rs.Fields("Responsável").Value))
            rs.MoveNext()
            Assert.True(rs.EOF)
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The delay a device keeps is a factor over its baud rate's minimum: older firmware shows
    ''' (k + factor) * 3, newer firmware factor + m, so a new baud rate proposes the same factor
    ''' over its own minimum (frmCommPrm's baud-rate change and the write of both ports).
    ''' </summary>
    <Fact>
    Public Sub CommPrm_DelayFactor_KeepsTheDeviceFactorAcrossBaudRates()
        ' Older firmware: 9600 shows (1 + 2) * 3 = 9, the same factor at 2400 is (3 + 2) * 3.
        Dim intFator As Integer = frmCommPrm.FunGetFatorDelay(9600, 9)
        Assert.Equal(2, intFator)
        Assert.Equal(15, (3 + intFator) * 3)
        Assert.Equal(0, frmCommPrm.FunGetFatorDelay(1200, 15))
        ' Newer firmware: 19200 shows factor + 2, 4800 factor + 3.
        Assert.Equal(5, frmCommPrm.FunGetFatorDelayV1(19200, 7))
        Assert.Equal(0, frmCommPrm.FunGetFatorDelayV1(4800, 3))
        ' WMB101 family: the delay itself is written, for the device's baud code.
        Assert.Equal(12, frmCommPrm.FunGetFatorDelayWMB101(0, 12))
        Assert.Equal(0, frmCommPrm.FunGetFatorDelayWMB101(4, 0))
    End Sub

    ''' <summary>
    ''' A delay below the baud rate's minimum, or an unknown baud code, is refused with -1, which
    ''' makes the change end in its error message instead of writing a bad delay.
    ''' </summary>
    <Fact>
    Public Sub CommPrm_DelayBelowTheMinimum_IsRefused()
        Assert.Equal(-1, frmCommPrm.FunGetFatorDelay(2400, 6))
        Assert.Equal(-1, frmCommPrm.FunGetFatorDelayV1(1200, 4))
        Assert.Equal(-1, frmCommPrm.FunGetFatorDelayWMB101(1, 4))
        Assert.Equal(-1, frmCommPrm.FunGetFatorDelayWMB101(5, 50))
    End Sub

    ''' <summary>
    ''' A copy of one of the databases the build ships next to the program.
    ''' </summary>
    Private Function CopiaBanco(ByVal strNome As String) As String
        Dim strPrograma As String = Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "shared" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        Dim strCopia As String = Path.Combine(strPasta, strNome)
        File.Copy(Path.Combine(strPrograma, strNome), strCopia)
        Return strCopia
    End Function

    ''' <summary>
    ''' Runs a screen's routine on a window thread that closes the message boxes it shows (MsgBox
    ''' waits for a click), and fails if the routine does not end.
    ''' </summary>
    Private Sub NaThreadDeTela(ByVal objRotina As Action)
        Dim objErro As Exception = Nothing
        Dim objThread As New Thread(
            Sub()
                Dim tmrFecha As New System.Windows.Forms.Timer()
                tmrFecha.Interval = 100
                AddHandler tmrFecha.Tick,
                    Sub()
                        For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If objForm.GetType().Name.Contains("MessageBox") Then objForm.Close()
                        Next
                    End Sub
                tmrFecha.Start()
                Try
                    objRotina()
                Catch ex As Exception
                    objErro = ex
                Finally
                    tmrFecha.Dispose()
                End Try
            End Sub)
        objThread.IsBackground = True
        objThread.SetApartmentState(ApartmentState.STA)
        objThread.Start()
        Assert.True(objThread.Join(30000), "the routine did not end")
        If objErro IsNot Nothing Then Throw New Exception("the routine failed", objErro)
    End Sub

End Class
