Imports System.IO.Ports
Imports System.Net.Sockets

Friend Class frmWUI301_Dwl_Up

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent creates it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
