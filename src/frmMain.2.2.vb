' Handles the main form's File Open command and switches menu and toolbar state for on-line
' operation. Opening is refused while on-line, and unsaved or modified work first gets a
' Yes/No/Cancel save prompt. Before the file is opened, gstrucPropTela is cleared and Sub_OpenFile
' is called. sub_AjustaMenuToolBar sets Visible, Enabled and Checked on a menu item and a toolbar
' button through late binding, and any argument left as Nothing leaves that property unchanged.
' Sub_EnableMenusStart applies one Boolean to each affected command through it.
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' Handles menu options click event
    Private Sub mnuFileOpen_Click(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles _tbToolBar_Open.Click, mnuFileOpen.Click
        Dim intAns As MsgBoxResult

        ' If running on-line, don't open File
        If gintOnLineStatus And 1 Then
            ' Only bit 0 of gintOnLineStatus matters here: a status of 3 gives 3 And 1 = 1, so
            ' opening is blocked, while 2 gives 0. Message texts are looked up by a base index
            ' plus the gintLanguage offset.
            MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The prompt appears when an open file was never saved, or was saved but has changed
        ' since.
        If (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False) Or _
           (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified = True) Then
            intAns = MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
            If intAns = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf intAns = MsgBoxResult.Yes Then
                ' Yes saves through the Save handler before continuing, and No discards the
                ' changes.
                mnuFileSave_Click(mnuFileSave, New System.EventArgs)
            End If
        End If

        gstrucPropTela = Nothing

        ' Open file to be editted
        Sub_OpenFile()
    End Sub

    '
    ' Set menu and toolbar properties
    '   Parameters are optional in this procedure, in this way we may not change all properties
    '   passing nothing to unwanted ones
    '
    Public Sub sub_AjustaMenuToolBar(Optional ByRef pobjControl As Object = Nothing,
                                     Optional ByRef pvarmnuVisible As Object = Nothing,
                                     Optional ByRef pvarmnuEnabled As Object = Nothing,
                                     Optional ByRef pvarmnuChecked As Object = Nothing,
                                     Optional ByRef pvarToolBar As Object = Nothing,
                                     Optional ByRef pvarcmdVisible As Object = Nothing,
                                     Optional ByVal pvarcmdEnabled As Object = Nothing,
                                     Optional ByVal pvarcmdChecked As Object = Nothing)
        ' Holds a step code that is added to the error message to show how far the update got.
        Dim strMessage As String

        Try
            ' Menu properties
            If Not IsNothing(pobjControl) Then
                ' Properties are set through late binding, so a control without Checked or Visible
                ' raises an error that is caught below.
                With pobjControl
                    strMessage = CStr(120)
                    If Not IsNothing(pvarmnuVisible) Then
                        ' Only Nothing means "leave unchanged", so an explicit False is still
                        ' applied.
                        .Visible = pvarmnuVisible
                    End If

                    strMessage = CStr(140)
                    If Not IsNothing(pvarmnuEnabled) Then
                        .Enabled = pvarmnuEnabled
                    End If
                    If Not IsNothing(pvarmnuChecked) Then
                        .Checked = pvarmnuChecked
                    End If
                End With
            End If

            ' Toolbar properties
            strMessage = CStr(20)
            ' The toolbar button is handled separately from the menu item, so either one may be
            ' omitted.
            If Not IsNothing(pvarToolBar) Then
                With pvarToolBar
                    strMessage = CStr(220)
                    If Not IsNothing(pvarcmdVisible) Then
                        .Visible = pvarcmdVisible
                    End If

                    strMessage = CStr(240)
                    If Not IsNothing(pvarcmdEnabled) Then
                        .Enabled = pvarcmdEnabled
                    End If
                    If Not IsNothing(pvarcmdChecked) Then
                        .checked = pvarcmdChecked
                    End If
                End With
            End If
        Catch Ex As Exception
            ' For example, a failure while setting the button's Enabled or Checked shows code 240.
            MessageBox.Show(GetStrings(188 + gintLanguage) + " " + strMessage,
                            GetStrings(103 + gintLanguage),
                            MessageBoxButtons.OK)
        End Try
    End Sub

    '
    ' Set Menu and ToolBar properties when Starting and Stopping on-line operation
    '
    Public Sub Sub_EnableMenusStart(ByVal pblnEnable As Boolean)

        ' Parameters menus
        sub_AjustaMenuToolBar(mnuMonitoracao, , pblnEnable, , _tbToolBar_Monitoracao, , pblnEnable)
        sub_AjustaMenuToolBar(mnuConfiguracao, , pblnEnable, , _tbToolBar_Configuracao, , pblnEnable)
        ' Only the menu item is changed here, because no toolbar button is passed.
        sub_AjustaMenuToolBar(mnuFileClose,, pblnEnable)

        ' File menus
        sub_AjustaMenuToolBar(mnuFilePrint, , pblnEnable, , _tbToolBar_Print, , pblnEnable)
        sub_AjustaMenuToolBar(MnuMonitAlarms,, pblnEnable)

        ' Data menus
        sub_AjustaMenuToolBar(mnuGrafico, , pblnEnable, , _tbToolBar_Grafico, , pblnEnable)

        sub_AjustaMenuToolBar(mnuEquipamento,, pblnEnable)
    End Sub
End Class
