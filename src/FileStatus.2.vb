' Holds the state of the file currently being edited: its path and name, several independent
' modified, download and upload flags, and its position in the recent-file list, plus a second
' recent-list pair for the previously open file. The Set... subs take loosely typed Object values
' and convert them to Boolean fields at run time. SetModifyFlag also enables or disables the Save
' menu and toolbar objects passed to it, through Sub_mnutbrEnabled. A recent-file number of -1
' means the file did not come from the recent list. GetCommandLine stands apart and splits the
' process command line into blank-separated tokens.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support
Public Class FileStatus

    Private mvarFilePath As String
    Private mvarFileName As String
    Private mvarModified As Boolean
    Private mvarUploadModified As Boolean
    Private mvarBumplessModified As Boolean
    Private mvarAfterdwlModified As Boolean
    Private mvarConfigIsDownloaded As Boolean
    Private mvarFileOpened As Boolean
    Private mvarFileFromUpload As Boolean
    ''' <summary>
    ''' Holds -1 whenever the file did not come from the recent list; the constructor and
    ''' SetFileFromRecentFileList keep that rule, but the RecentFileNo property setter stores any
    ''' value.
    ''' </summary>
    Private mvarRecentFileNo As Short
    Private mvarFileFromRecentFileList As Boolean
    ''' <summary>
    ''' Kept separately from the current pair so a caller can hold the previous file's recent-list
    ''' position while the current one changes.
    ''' </summary>
    Private mvarOldRecentFileNo As Short
    Private mvarOldFileFromRecentFileList As Boolean
    Private mvarFileSaved As Boolean
    Private mvarFileIsConverting As Boolean

    'Public routine used to set the upload modified flag
    Friend Sub SetUploadModifyFlag(Optional ByVal Modified As Object = True)
        'UPGRADE_WARNING: Couldn't resolve default property of object Modified. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarUploadModified = Modified
    End Sub

    ''' <summary>
    ''' Stores the flag only. The Object argument is converted to Boolean at run time, so a value
    ''' with no Boolean conversion, such as the string "abc", throws InvalidCastException here.
    ''' </summary>
    Friend Sub SetModifyBumplessFlag(Optional ByVal BumplessModified As Object = True, Optional ByRef mnuSave As Object = vbNullString, Optional ByRef tbrSave As Object = vbNullString)
        Const CThisProcedure As String = "SetModifyBumplessFlag"
        '************************************************************************************************************

        'UPGRADE_WARNING: Couldn't resolve default property of object BumplessModified. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarBumplessModified = BumplessModified

    End Sub

    'Public routine used to set the downloaded flag
    Friend Sub SetIsDownloadedFlag(Optional ByVal IsDownloaded As Object = True, Optional ByRef mnuSave As Object = vbNullString, Optional ByRef tbrSave As Object = vbNullString)
        ' Stores the download flag only; the same field is also reachable through the
        ' ConfigIsDownloaded property.
        Const CThisProcedure As String = "SetIsDownloadedFlag"
        '************************************************************************************************************

        'UPGRADE_WARNING: Couldn't resolve default property of object IsDownloaded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarConfigIsDownloaded = IsDownloaded

    End Sub

    Friend Sub SetModifyAfterDwlFlag(Optional ByVal AfterdwlModified As Object = True, Optional ByRef mnuSave As Object = vbNullString, Optional ByRef tbrSave As Object = vbNullString)
        ' Stores the after-download modified flag, which is independent of the plain Modified flag
        ' set by SetModifyFlag.
        Const CThisProcedure As String = "SetModifyAfterDwlFlag"
        '************************************************************************************************************
        'UPGRADE_WARNING: Couldn't resolve default property of object AfterdwlModified. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarAfterdwlModified = AfterdwlModified

    End Sub

    'Public routine used to set the modified flag
    Friend Sub SetModifyFlag(Optional ByVal Modified As Object = True, Optional ByRef mnuSave As Object = vbNullString, Optional ByRef tbrSave As Object = vbNullString)
        ' The only setter here that changes controls as well as its flag, so Save is enabled
        ' exactly when the file is marked modified. Setting the Modified property directly does
        ' not touch any control.
        Const CThisProcedure As String = "SetModifyFlag"
        '************************************************************************************************************
        'UPGRADE_WARNING: Couldn't resolve default property of object Modified. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarModified = Modified

        ' Nothing is passed for the Close and Print controls so only the Save menu and toolbar are
        ' changed. Modified is converted from Object to Boolean on the way in.
        Sub_mnutbrEnabled(Modified, mnuSave, Nothing, Nothing, Nothing, tbrSave, Nothing, Nothing, Nothing)

    End Sub

    Private Sub Sub_mnutbrEnabled(ByVal pblnEnabled As Boolean, Optional ByRef mnuSave As Object = vbNullString, Optional ByRef mnuClose As Object = vbNullString, Optional ByRef pmnuPrint As Object = vbNullString, Optional ByRef mnuPrintSetup As Object = vbNullString, Optional ByRef tbrSave As Object = vbNullString, Optional ByRef tbrClose As Object = vbNullString, Optional ByRef tbrPrint As Object = vbNullString, Optional ByRef tbrPrintSetup As Object = vbNullString)
        ' Each control is checked with IsNothing before its Enabled property is set through late
        ' binding. The vbNullString defaults are Nothing, so any omitted control is skipped. An
        ' object with no Enabled member raises a run-time error.
        Const cThisProcedure As String = "Sub_mnutbrEnabled"
        '************************************************************************************************************

        If (Not IsNothing(mnuSave)) Then
            mnuSave.Enabled = pblnEnabled
        End If

        If (Not IsNothing(mnuClose)) Then
            mnuClose.Enabled = pblnEnabled
        End If

        If (Not IsNothing(pmnuPrint)) Then
            pmnuPrint.Enabled = pblnEnabled
        End If

        If (Not IsNothing(mnuPrintSetup)) Then
            mnuPrintSetup.Enabled = pblnEnabled
        End If

        If (Not IsNothing(tbrSave)) Then
            tbrSave.Enabled = pblnEnabled
        End If

        If (Not IsNothing(tbrClose)) Then
            tbrClose.Enabled = pblnEnabled
        End If

        If (Not IsNothing(tbrPrint)) Then
            tbrPrint.Enabled = pblnEnabled
        End If

        If (Not IsNothing(tbrPrintSetup)) Then
            tbrPrintSetup.Enabled = pblnEnabled
        End If

    End Sub

    'Public routine used to set the file opened flag
    Friend Sub SetFileOpenedFlag(Optional ByVal FileOpened As Object = True, Optional ByRef mnuClose As Object = vbNullString, Optional ByRef mnuPrint As Object = vbNullString, Optional ByRef mnuPrintSetup As Object = vbNullString, Optional ByRef tbrClose As Object = vbNullString, Optional ByRef tbrPrint As Object = vbNullString, Optional ByRef tbrPrintSetup As Object = vbNullString)
        ' Writes the same field as the FileOpened property.
        Const CThisProcedure As String = "SetFileOpenedFlag"
        '************************************************************************************************************
        'UPGRADE_WARNING: Couldn't resolve default property of object FileOpened. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mvarFileOpened = FileOpened

    End Sub

    ''' <summary>
    ''' pstrErrorPosition works as a ByRef breadcrumb. The caller's value plus "-" becomes a prefix,
    ''' and each step overwrites the variable with that prefix and a step code. If an exception
    ''' escapes, the caller's variable shows the last step reached; for "Main" a full run ends at
    ''' "Main-80". On return pintMaxArgs holds the token count.
    ''' </summary>
    Friend Function GetCommandLine(ByRef pintMaxArgs As Short, Optional ByRef pstrErrorPosition As String = "") As Object
        Dim pintPosition As Integer
        Dim pblnSpace As Boolean
        Dim pstrArgs() As String
        Dim pstrChar As String
        Dim pstrCommand As String
        '**************************************************************************************************************
        Dim pstrErrorPrefix As String = pstrErrorPosition & "-"

        pstrErrorPosition = pstrErrorPrefix & 20
        pintMaxArgs = 0
        ' pblnSpace is True while the loop is inside a token and False after a blank or tab, so
        ' runs of blanks never produce empty tokens.
        pblnSpace = False
        pstrErrorPosition = pstrErrorPrefix & 40
        pstrCommand = Command()
        pstrErrorPosition = pstrErrorPrefix & 60
        ' Example: for the command line "a  bc", "a" starts token 1. The two blanks clear the
        ' flag, "b" starts token 2, and "c" is appended to it. The result is pintMaxArgs = 2 and
        ' pstrArgs(1) = "a", pstrArgs(2) = "bc". Quotes are not treated specially, so a quoted
        ' path containing blanks splits into several tokens.
        For pintPosition = 1 To Len(pstrCommand)
            pstrChar = Mid(pstrCommand, pintPosition, 1)
            If pstrChar <> " " And pstrChar <> vbTab Then
                'regular char
                pstrErrorPosition = pstrErrorPrefix & 620
                If Not pblnSpace Then
                    'next arg
                    pstrErrorPosition = pstrErrorPrefix & 6220
                    pintMaxArgs = pintMaxArgs + 1
                    ' The array grows by one per token and keeps earlier tokens. Element 0 is
                    ' never filled, so tokens sit at indices 1 to pintMaxArgs. Each new element
                    ' starts as Nothing, and concatenating a character onto it gives that
                    ' character.
                    ReDim Preserve pstrArgs(pintMaxArgs)
                    pblnSpace = True
                End If
                pstrErrorPosition = pstrErrorPrefix & 6240
                pstrArgs(pintMaxArgs) = pstrArgs(pintMaxArgs) & pstrChar
            Else
                'space char
                pstrErrorPosition = pstrErrorPrefix & 640
                pblnSpace = False
            End If
        Next pintPosition
        pstrErrorPosition = pstrErrorPrefix & 80
        ' For an empty or all-blank command line the loop never dimensions pstrArgs, so callers
        ' should test pintMaxArgs before indexing the returned array.
        GetCommandLine = VB6.CopyArray(pstrArgs)

    End Function

    Private Sub Class_Initialize_Renamed()
        ' Both recent-list numbers start at -1 so a new instance reports no recent-list position;
        ' every Boolean flag starts False by default.
        mvarRecentFileNo = -1
        mvarOldRecentFileNo = -1
    End Sub
    Public Sub New()
        MyBase.New()
        ' The constructor only runs the initializer, so an instance is usable with no further
        ' setup.
        Class_Initialize_Renamed()
    End Sub

    Friend Property OldFileFromRecentFileList() As Boolean
        Get
            OldFileFromRecentFileList = mvarOldFileFromRecentFileList
        End Get
        Set(ByVal Value As Boolean)
            mvarOldFileFromRecentFileList = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this directly bypasses the -1 rule enforced by SetOldFileFromRecentFileList.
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

    ''' <summary>
    ''' Setting this directly bypasses the -1 rule enforced by SetFileFromRecentFileList.
    ''' </summary>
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

    'Public property used to retrieve and
    'set the name of the current file modified flag
    Friend Property Modified() As Boolean
        Get
            ' Reading or writing here touches only the field; the Save controls change only
            ' through SetModifyFlag.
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

    ''' <summary>
    ''' Name and path are stored separately and never combined or checked here.
    ''' </summary>
    Friend Property filename() As String
        Get
            filename = mvarFileName
        End Get
        Set(ByVal Value As String)
            mvarFileName = Value
        End Set
    End Property

    Friend Property FilePath() As String
        Get
            FilePath = mvarFilePath
        End Get
        Set(ByVal Value As String)
            mvarFilePath = Value
        End Set
    End Property

    ''' <summary>
    ''' FileSaved is a separate field and is not cleared or set by any of the modified flags.
    ''' </summary>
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

    Friend Sub SetFileFromRecentFileList(ByVal FileFromRecentFileList As Boolean, Optional ByVal RecentFileNo As Short = 0)
        mvarFileFromRecentFileList = FileFromRecentFileList
        ' Example: (True, 3) stores 3; (True) alone stores 0; (False, 3) stores -1 and discards
        ' the number, so a non-recent file never keeps a stale index.
        If FileFromRecentFileList = True Then
            mvarRecentFileNo = RecentFileNo
        Else
            mvarRecentFileNo = -1
        End If

    End Sub

    Friend Sub SetOldFileFromRecentFileList(ByVal FileFromRecentFileList As Boolean, Optional ByVal RecentFileNo As Short = 0)
        mvarOldFileFromRecentFileList = FileFromRecentFileList
        ' Applies the same rule to the previous-file pair, leaving the current file's recent-list
        ' fields untouched.
        If FileFromRecentFileList = True Then
            mvarOldRecentFileNo = RecentFileNo
        Else
            mvarOldRecentFileNo = -1
        End If

    End Sub
End Class
