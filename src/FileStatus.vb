' Tracks the state of the one configuration file being worked on: its path and name, whether it
' was opened, saved, uploaded, downloaded or changed, and which recent-file entry it came from.
' Almost every member simply stores or returns a field, so callers own the order in which flags
' are set. SetModifyFlag also pushes the new modified state onto any Save menu or toolbar objects
' it is given. The two recent-file indices use -1 to mean "not from the list", set by the
' constructor and by the two SetXFromRecentFileList methods. GetCommandLine is unrelated to the
' flags and splits the process command line into arguments.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Public Class FileStatus

	' Class state variables
	Dim mvarFilePath As String
	Dim mvarFileName As String
	Dim mvarModified As Boolean
	Dim mvarUploadModified As Boolean
	Dim mvarBumplessModified As Boolean
	Dim mvarAfterdwlModified As Boolean
	Dim mvarConfigIsDownloaded As Boolean
	Dim mvarFileOpened As Boolean
	Dim mvarFileFromUpload As Boolean
	''' <summary>
	''' Holds -1 whenever mvarFileFromRecentFileList is False; otherwise it holds the list index
	''' passed to SetFileFromRecentFileList.
	''' </summary>
	Dim mvarRecentFileNo As Short
	Dim mvarFileFromRecentFileList As Boolean
	''' <summary>
	''' Paired with mvarOldFileFromRecentFileList in the same way that mvarRecentFileNo is paired
	''' with mvarFileFromRecentFileList, so a previous recent-file choice can be kept beside the
	''' current one.
	''' </summary>
	Dim mvarOldRecentFileNo As Short
	Dim mvarOldFileFromRecentFileList As Boolean
	Dim mvarFileSaved As Boolean
	Dim mvarFileIsConverting As Boolean
	
	' Class properties
	
	Friend Property OldFileFromRecentFileList() As Boolean
		Get
			OldFileFromRecentFileList = mvarOldFileFromRecentFileList
		End Get
		Set(ByVal Value As Boolean)
			mvarOldFileFromRecentFileList = Value
		End Set
	End Property
	
	''' <summary>
	''' Assigning through these properties skips the -1 rule, so the flag and index can disagree
	''' unless SetOldFileFromRecentFileList or SetFileFromRecentFileList is used.
	''' </summary>
	Friend Property OldRecentFileNo() As Short
		Get
			OldRecentFileNo = mvarOldRecentFileNo
		End Get
		Set(ByVal Value As Short)
			mvarOldRecentFileNo = Value
		End Set
	End Property
	
	Friend Property FileFromRecentFileList() As Boolean
		Get
			FileFromRecentFileList = mvarFileFromRecentFileList
		End Get
		Set(ByVal Value As Boolean)
			mvarFileFromRecentFileList = Value
		End Set
	End Property
	
	Friend Property RecentFileNo() As Short
		Get
			RecentFileNo = mvarRecentFileNo
		End Get
		Set(ByVal Value As Short)
			mvarRecentFileNo = Value
		End Set
	End Property
	
	Friend Property FileOpened() As Boolean
		Get
			FileOpened = mvarFileOpened
		End Get
		Set(ByVal Value As Boolean)
			mvarFileOpened = Value
		End Set
	End Property
	
	
	Friend Property FileFromUpload() As Boolean
		
		Get
			FileFromUpload = mvarFileFromUpload
		End Get
		
		
		Set(ByVal Value As Boolean)
			mvarFileFromUpload = Value
		End Set
	End Property
	
	Friend Property ConfigIsDownloaded() As Boolean
		Get
			ConfigIsDownloaded = mvarConfigIsDownloaded
		End Get
		Set(ByVal Value As Boolean)
			mvarConfigIsDownloaded = Value
		End Set
	End Property
	
	Friend Property AfterdwlModified() As Boolean
		Get
			AfterdwlModified = mvarAfterdwlModified
		End Get
		Set(ByVal Value As Boolean)
			mvarAfterdwlModified = Value
		End Set
	End Property
	
	' Class properties
	Friend Property Modified() As Boolean
		Get
			Modified = mvarModified
		End Get
		Set(ByVal Value As Boolean)
			mvarModified = Value
		End Set
	End Property
	
	Friend Property UploadModified() As Boolean
		Get
			UploadModified = mvarUploadModified
		End Get
		Set(ByVal Value As Boolean)
			mvarUploadModified = Value
		End Set
	End Property
	
	' Class properties
	Friend Property filename() As String
		Get
			filename = mvarFileName
		End Get
		Set(ByVal Value As String)
			mvarFileName = Value
		End Set
	End Property
	
	' Class properties
	Friend Property FilePath() As String
		Get
			FilePath = mvarFilePath
		End Get
		Set(ByVal Value As String)
			mvarFilePath = Value
		End Set
	End Property
	
	' Class properties
	Friend Property FileSaved() As Boolean
		Get
			FileSaved = mvarFileSaved
		End Get
		Set(ByVal Value As Boolean)
			mvarFileSaved = Value
		End Set
	End Property
	
	Friend Property FileIsConverting() As Boolean
		Get
			FileIsConverting = mvarFileIsConverting
		End Get
		Set(ByVal Value As Boolean)
			mvarFileIsConverting = Value
		End Set
	End Property
	
	' Class methods
	Friend Sub SetFileFromRecentFileList(ByVal FileFromRecentFileList As Boolean, Optional ByVal RecentFileNo As Short = 0)
		
		' A True flag with no number stores index 0. A False flag always forces -1, whatever
		' number is passed.
		mvarFileFromRecentFileList = FileFromRecentFileList
		If FileFromRecentFileList Then
			mvarRecentFileNo = RecentFileNo
		Else
			mvarRecentFileNo = - 1
		End If
		
	End Sub
	
	Friend Sub SetOldFileFromRecentFileList(ByVal FileFromRecentFileList As Boolean, Optional ByVal RecentFileNo As Short = 0)
		
		mvarOldFileFromRecentFileList = FileFromRecentFileList
		If FileFromRecentFileList Then
			mvarOldRecentFileNo = RecentFileNo
		Else
			mvarOldRecentFileNo = - 1
		End If
		
	End Sub
	
	' Class methods
	Friend Sub SetUploadModifyFlag(Optional ByVal Modified As Object = True)
		' CBool on an Object accepts values such as True, nonzero numbers or the string "True". A
		' value it cannot convert throws InvalidCastException before the field changes.
		mvarUploadModified = CBool(Modified)
	End Sub
	
	' Class methods
	Friend Sub SetModifyBumplessFlag(Optional ByVal BumplessModified As Object = True, _
		Optional ByRef mnuSave As Object = Nothing, Optional ByRef tbrSave As Object = Nothing)
		
		mvarBumplessModified = CBool(BumplessModified)
		
	End Sub
	
	' Class methods
	Friend Sub SetIsDownloadedFlag(Optional ByVal IsDownloaded As Object = True, _
		Optional ByRef mnuSave As Object = Nothing, Optional ByRef tbrSave As Object = Nothing)
		
		mvarConfigIsDownloaded = CBool(IsDownloaded)
		
	End Sub
	
	' Class methods
	Friend Sub SetModifyAfterDwlFlag(Optional ByVal AfterdwlModified As Object = True, _
		Optional ByRef mnuSave As Object = Nothing, Optional ByRef tbrSave As Object = Nothing)
		
		mvarAfterdwlModified = CBool(AfterdwlModified)
		
	End Sub
	
	' Class methods
	Friend Sub SetModifyFlag(Optional ByVal Modified As Object = True, _
		Optional ByRef mnuSave As Object = Nothing, Optional ByRef tbrSave As Object = Nothing)
		
		mvarModified = CBool(Modified)
		
		' Only the Save menu item and the Save toolbar button are passed on, so marking the file
		' modified enables Save and clearing the flag disables it.
		Sub_mnutbrEnabled(CBool(Modified), mnuSave, , , , tbrSave)
		
	End Sub
	
	Private Sub Sub_mnutbrEnabled(ByVal pblnEnabled As Boolean, _
		Optional ByRef mnuSave As Object = Nothing, Optional ByRef mnuClose As Object = Nothing, Optional ByRef pmnuPrint As Object = Nothing, Optional ByRef mnuPrintSetup As Object = Nothing, _
		Optional ByRef tbrSave As Object = Nothing, Optional ByRef tbrClose As Object = Nothing, Optional ByRef tbrPrint As Object = Nothing, Optional ByRef tbrPrintSetup As Object = Nothing)
		
		' These objects are late bound, which Option Strict Off allows. Each must expose a
		' settable Enabled member at run time, and any argument left as Nothing is skipped.
		If Not IsNothing(mnuSave) Then mnuSave.Enabled = pblnEnabled
		If Not IsNothing(mnuClose) Then mnuClose.Enabled = pblnEnabled
		If Not IsNothing(pmnuPrint) Then pmnuPrint.Enabled = pblnEnabled
		If Not IsNothing(mnuPrintSetup) Then mnuPrintSetup.Enabled = pblnEnabled
		
		If Not IsNothing(tbrSave) Then tbrSave.Enabled = pblnEnabled
		If Not IsNothing(tbrClose) Then tbrClose.Enabled = pblnEnabled
		If Not IsNothing(tbrPrint) Then tbrPrint.Enabled = pblnEnabled
		If Not IsNothing(tbrPrintSetup) Then tbrPrintSetup.Enabled = pblnEnabled
		
	End Sub
	
	' Class methods
	Friend Sub SetFileOpenedFlag(Optional ByVal FileOpened As Object = True, _
		Optional ByRef mnuClose As Object = Nothing, Optional ByRef mnuPrint As Object = Nothing, Optional ByRef mnuPrintSetup As Object = Nothing, _
		Optional ByRef tbrClose As Object = Nothing, Optional ByRef tbrPrint As Object = Nothing, Optional ByRef tbrPrintSetup As Object = Nothing)
		
		mvarFileOpened = CBool(FileOpened)
		
	End Sub
	
	' Class methods including funtion
	Friend Function GetCommandLine(ByRef pintMaxArgs As Short, Optional ByRef pstrErrorPosition As String = "") As Object
		'§ Function Start strCommandLine.
		
		Dim lblnArgFound As Boolean
		
		Dim i As Integer
		Dim strCommandLine As String
		Dim lintCommandLineLen As Integer
		Dim strChar As String
		Dim strArgs() As String
		Dim lstrSubName As String
		' pstrErrorPosition comes in as the caller's location and goes back out as that prefix, a
		' dash and the last checkpoint number reached, so after an exception the caller can tell
		' which step failed.
		lstrSubName = pstrErrorPosition & "-"
		
		pstrErrorPosition = lstrSubName & 20
		pintMaxArgs = 0
		lblnArgFound = False
		
		pstrErrorPosition = lstrSubName & 40
		strCommandLine = Command()
		lintCommandLineLen = Len(strCommandLine)
		
		pstrErrorPosition = lstrSubName & 60
		' Any run of characters other than space or tab becomes one argument, and quotes get no
		' special handling. For "a  bc" the first a starts argument 1, the spaces clear
		' lblnArgFound, b starts argument 2 and c is appended to it, which gives a count of 2 with
		' strArgs(1)="a" and strArgs(2)="bc".
		For i = 1 To lintCommandLineLen
			strChar = Mid(strCommandLine, i, 1)
			If strChar <> " " And strChar <> vbTab Then
				
				pstrErrorPosition = lstrSubName & 620
				If Not lblnArgFound Then
					pstrErrorPosition = lstrSubName & 6220
					pintMaxArgs = pintMaxArgs + 1
					' The array grows by one slot for each new argument, and arguments start at
					' index 1, so index 0 is never filled and pintMaxArgs is the highest used
					' index. If the line is empty or all whitespace, the array is never allocated.
					ReDim Preserve strArgs(pintMaxArgs)
					lblnArgFound = True
				End If
				pstrErrorPosition = lstrSubName & 6240
				' Concatenating onto an element that has never been assigned starts from Nothing,
				' which VB string concatenation treats as empty, so the first character needs no
				' separate case.
				strArgs(pintMaxArgs) = strArgs(pintMaxArgs) & strChar
			Else
				pstrErrorPosition = lstrSubName & 640
				lblnArgFound = False
			End If
		Next i
		
		pstrErrorPosition = lstrSubName & 80
		GetCommandLine = VB6.CopyArray(strArgs)
		'§ Function End strCommandLine.
		
	End Function
	
	Private Sub Class_Initialize_Renamed()
		
		' -1 marks the file as not opened from the recent-file list. The constructor calls this
		' method so that the sentinel holds even before any SetFileFromRecentFileList call.
		mvarRecentFileNo = -1
		mvarOldRecentFileNo = -1
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
