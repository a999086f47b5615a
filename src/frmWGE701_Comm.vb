' Part of the form that runs the Find/Stop toggle for the Wirebus device search and checks MAC
' address text with a regular expression. Option Compare Text makes string comparisons here, such
' as the button caption test, ignore case.
Option Compare Text

Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Timers

Partial Friend Class frmWGE701
	Inherits System.Windows.Forms.Form
	
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents txtTimeOut_C1 As System.Windows.Forms.TextBox
	
	Private Sub cmdEnviar_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

	End Sub
	
	''' <summary>
	''' The caption acts as the state: "Find" starts the search timers and clears the tree and
	''' details, and any other caption stops them. Both paths then reset typDataCurrent and leave
	''' fblnDataArrivalState False.
	''' </summary>
	Private Sub cmdLocalizar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLocalizar.Click
		
        If cmdLocalizar.Text = "Find" Then
            fblnDataArrivalState = True
            cmdLocalizar.Text = "Stop"
            stbGeral.Items(0).Text = "Finding Wirebus Devices..."
			
			progBar.Visible = True
			progBar.Value = 0
			msngStartTime = 0
			
			tmrProgress.Enabled = True
            tmrSendCmd.Enabled = True

            picLogo.Visible = True
			gbDevice.Visible = False
			
			trwGate.Nodes.Clear()
			' The tree is rebuilt from a single "Root" node.
			nodx = trwGate.Nodes.Add("Root", "Wirebus Gateway")
			nodx.Expand()
			
			txtSerialShow.Text = ""
			lblFirmVersionShow.Text = ""
            
        Else
            cmdLocalizar.Text = "Find"
            stbGeral.Items(0).Text = ""

            progBar.Visible = False
            progBar.Value = 0
            msngStartTime = 0

            tmrProgress.Enabled = False
            tmrSendCmd.Enabled = False
        End If
		
		' Without Preserve, ReDim drops earlier contents, leaving a 4 by 1 array.
		ReDim typDataCurrent(3, 0)
		
		fblnDataArrivalState = False
	
    End Sub
	
	Private Sub cmdOk_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	''' <summary>
	''' The unescaped "." lets any single character separate the six hex pairs, so
	''' "00:1A:2B:3C:4D:5E" and "00-1a-2b-3c-4d-5e" both return True.
	''' </summary>
	Function IsMAC(ByVal Mac) As Object
		
		Dim regex As Object
        regex = New VBScript_RegExp_55.RegExp
        regex.Pattern = "^(([0-9a-f]{2}).){5}([0-9a-f]{2})$"
        regex.IgnoreCase = True
        regex.Global = True
		IsMAC = CBool(regex.Test(Mac))
        regex = Nothing
	End Function
End Class
