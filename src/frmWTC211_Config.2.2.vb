Option Explicit On
Imports System.Data.OleDb
Imports VBScript_RegExp_55
Imports System.Threading.Thread

Partial Public Class frmWTC211_Config
    Inherits System.Windows.Forms.Form
End Class
