' Part of the frmWCC201_Config Windows Forms class; Option Explicit On requires every variable to
' be declared, and the imports bring in socket, serial-port, OLE DB, charting and numerics
' namespaces.
Option Explicit On

Imports System.Net.Sockets
Imports DAO.DBEngine
Imports System.Data.OleDb
Imports System.IO.Ports
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports MathNet.Numerics

Partial Public Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

    Private Sub frmWCC201_Config_Load(sender As Object, e As EventArgs)

    End Sub
End Class
