' Loads and saves the program's settings in an INI file in the application folder, and builds the
' recent-file menu from it. Sub_INISetup reads the file line by line and splits each line at its
' first equals sign. It matches the trimmed key, ignoring letter case because of Option Compare
' Text. Checked values go into shared globals such as connection type, port, timeouts, retries,
' paths and monitor period, and into four recent-file slots that drive mnuHistoryFilePath0 to 3.
' Sub_INISave writes the same keys back, either defaults or the current globals. Sub_INISetup
' calls it when the INI is missing and again after any error while reading.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Imports System.Data.OleDb
Imports System.IO.Ports
Imports MathNet.Numerics

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " General declarations, methods and functions "

#Region " INI Subs "

    ''' <summary>
    ''' Reads the INI into the globals, then checks the four recent-file slots. It hides entries
    ''' whose file is gone and pulls later entries up to fill the gap. Any runtime error jumps to
    ''' Err_INISETUP.
    ''' </summary>
    Public Sub Sub_INISetup()

        Dim i As Short
        Dim intIniLineSepar As Short
        Dim strLineReaded As String
        Dim strFoundApp As String
        ' Holds either a number from Val or a trimmed string, depending on the key being read.
        Dim pstrValor As Object
        i = 0
        intIniLineSepar = 0
        strLineReaded = ""
        strFoundApp = ""

        On Error GoTo Err_INISETUP

        ' Dir$ returns an empty string when the INI is missing. StrComp then gives a nonzero
        ' result, which counts as True, so a default INI is written before it is opened for
        ' reading.
        strFoundApp = Dir$(gstrAppPath & gcstINIAppName & ".INI", FileAttribute.Normal)
        If StrComp(strFoundApp, gcstINIAppName & ".INI", CompareMethod.Text) Then
            Call Sub_INISave(True)
        End If

        i = FreeFile()
        FileOpen(i, gstrAppPath & gcstINIAppName & ".INI", OpenMode.Input, OpenAccess.Default)

        'Variables de Comunicacion
        Do While Not EOF(i)
            strLineReaded = LineInput(i)
            ' Only the first equals sign splits key from value, so a value may itself contain '='.
            ' A line with none gives 0 and is skipped.
            intIniLineSepar = InStr(1, strLineReaded, "=")
            If intIniLineSepar Then
                ' The key text is trimmed and, under Option Compare Text, matched without regard
                ' to case, so ' port = 2' reaches the Port case.
                Select Case Trim(VB.Left(strLineReaded, intIniLineSepar - 1))
                    Case "Connection Type" 'Tipo de conexion
                        ' Val reads the leading number and gives 0 for text: '2x' gives 2, while
                        ' 'abc' gives 0, which falls back to 1.
                        pstrValor = Val(Trim(Mid(strLineReaded, intIniLineSepar + 1)))
                        If pstrValor > 0 And pstrValor < 3 Then
                            gbytTipoConexao = pstrValor
                        Else
                            gbytTipoConexao = 1
                        End If

                    Case "Port" 'Puerto do Computador
                        pstrValor = Val(Trim(Mid(strLineReaded, intIniLineSepar + 1)))
                        ' A value outside this range leaves the port global as it was rather than
                        ' resetting it.
                        If pstrValor > 0 And pstrValor < 4 Then
                            gstrNumPortaCom = pstrValor
                        End If

                    Case "Time Out User" 'Tiempo maximo de espera por respuesta luego de enviado un comando
                        pstrValor = Val(Trim(Mid(strLineReaded, intIniLineSepar + 1)))
                        ' Val turns an empty or non-numeric value into 0, which the next lines
                        ' replace with the default.
                        glngTimeOutUser = pstrValor
                        If glngTimeOutUser = 0 Then
                            glngTimeOutUser = 3000
                        End If

                    Case "Times of Retry" 'Numero de intentos para enviar un comando
                        pstrValor = Val(Trim(Mid(strLineReaded, intIniLineSepar + 1)))
                        gbytNumRetrans = pstrValor
                        If gbytNumRetrans = 0 Then
                            gbytNumRetrans = 3
                        End If

                    Case "ADLog.mdb File Path" 'Ult ADLog I.d visitada en DrBs
                        pstrValor = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                        strADLogDBPath = pstrValor

                    Case "EN IP"
                        ' An empty value leaves the IP and port untouched. A non-empty one also
                        ' sets the port to 502.
                        If Len(Trim(Mid(strLineReaded, intIniLineSepar + 1))) Then
                            gstrENIP = Mid(strLineReaded, intIniLineSepar + 1)
                            gstrENIP = Trim(gstrENIP)
                            gintENPort = 502 'First try at port 502 or maybe 2222 other option
                        End If

                    Case "RTS CTS TimeOut"
                        glngRTSCTSTimerOut = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                    Case "Monitor Period"
                        ' CDbl throws on non-numeric text, which sends control to Err_INISETUP.
                        ' Values outside 0.01 to 10 are ignored and the previous period is kept.
                        If CDbl(Trim(Mid(strLineReaded, intIniLineSepar + 1))) >= 0.01 And CDbl(Trim(Mid(strLineReaded, intIniLineSepar + 1))) <= 10 Then
                            gsngMonitorPeriod = CDbl(Trim(Mid(strLineReaded, intIniLineSepar + 1)))
                        End If

                        ' The accepted value is then clamped to 0.1 to 5 seconds: 0.05 becomes 0.1
                        ' and 8 becomes 5.
                        If gsngMonitorPeriod < 0.1 Then
                            gsngMonitorPeriod = 0.1
                        ElseIf gsngMonitorPeriod > 5 Then
                            gsngMonitorPeriod = 5
                        End If
                        With tmrOnLineComm
                            ' The timer takes milliseconds, so 0.1 gives 100 ms and the default 1
                            ' gives 1000 ms. The timer is left switched off here.
                            .Interval = gsngMonitorPeriod * 1000
                            .Enabled = False
                        End With


                    Case "File History Path 0"  'History File Names
                        pstrValor = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                        ' An empty value keeps whatever the slot held before, so a blank entry in
                        ' the file never clears a slot.
                        If Len(pstrValor) Then
                            gstrFileHistoryPath(0) = pstrValor
                        End If
                    Case "File History Name 0"
                        pstrValor = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                        If Len(pstrValor) Then
                            gstrFileHistoryName(0) = pstrValor
                            ' The menu text is built only when the path is already known, so each
                            ' slot's Path line must come before its Name line.
                            If Len(gstrFileHistoryPath(0)) <> 0 And Len(gstrFileHistoryName(0)) <> 0 Then
                                ' A text over 23 characters keeps the first 3 characters of the
                                ' path, then '...', then the last 20 of the whole. For example,
                                ' 'C:\Data\Projects\Line4\run.dat' (30 characters) shows as
                                ' 'C:\...ojects\Line4\run.dat'.
                                If (Len((gstrFileHistoryPath(0) & gstrFileHistoryName(0))) <= 23) Then
                                    mnuHistoryFilePath0.Text = gstrFileHistoryPath(0) & gstrFileHistoryName(0)
                                Else
                                    mnuHistoryFilePath0.Text = VB.Left(gstrFileHistoryPath(0), 3) & "..." & VB.Right((gstrFileHistoryPath(0) & gstrFileHistoryName(0)), 20)
                                End If
                                mnuHistoryFilePath0.Visible = True
                            End If
                        End If
                    Case "File History Path 1"
                        pstrValor = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                        If Len(pstrValor) Then
                            gstrFileHistoryPath(1) = pstrValor
                        End If
                    Case "File History Name 1"
                        pstrValor = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                        If Len(pstrValor) Then
                            gstrFileHistoryName(1) = pstrValor
                            If Len(gstrFileHistoryPath(1)) <> 0 And Len(gstrFileHistoryName(1)) <> 0 Then
                                If (Len((gstrFileHistoryPath(1) & gstrFileHistoryName(1))) <= 23) Then
                                    mnuHistoryFilePath1.Text = gstrFileHistoryPath(1) & gstrFileHistoryName(1)
                                Else
                                    mnuHistoryFilePath1.Text = VB.Left(gstrFileHistoryPath(1), 3) & "..." & VB.Right((gstrFileHistoryPath(1) & gstrFileHistoryName(1)), 20)
                                End If
                                mnuHistoryFilePath1.Visible = True
                            End If
                        End If
                    Case "File History Path 2"
                        pstrValor = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                        If Len(pstrValor) Then
                            gstrFileHistoryPath(2) = pstrValor
                        End If
                    Case "File History Name 2"
                        pstrValor = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                        If Len(pstrValor) Then
                            gstrFileHistoryName(2) = pstrValor
                            If Len(gstrFileHistoryPath(2)) <> 0 And Len(gstrFileHistoryName(2)) <> 0 Then
                                If (Len((gstrFileHistoryPath(2) & gstrFileHistoryName(2))) <= 23) Then
                                    mnuHistoryFilePath2.Text = gstrFileHistoryPath(2) & gstrFileHistoryName(2)
                                Else
                                    mnuHistoryFilePath2.Text = VB.Left(gstrFileHistoryPath(2), 3) & "..." & VB.Right((gstrFileHistoryPath(2) & gstrFileHistoryName(2)), 20)
                                End If
                                mnuHistoryFilePath2.Visible = True
                            End If
                        End If
                    Case "File History Path 3"
                        pstrValor = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                        If Len(pstrValor) Then
                            gstrFileHistoryPath(3) = pstrValor
                        End If


                    Case "File History Name 3"
                        pstrValor = Trim(Mid(strLineReaded, intIniLineSepar + 1))
                        If Len(pstrValor) Then
                            gstrFileHistoryName(3) = pstrValor
                            If Len(gstrFileHistoryPath(3)) <> 0 And Len(gstrFileHistoryName(3)) <> 0 Then
                                If (Len((gstrFileHistoryPath(3) & gstrFileHistoryName(3))) <= 23) Then
                                    mnuHistoryFilePath3.Text = gstrFileHistoryPath(3) & gstrFileHistoryName(3)
                                Else
                                    mnuHistoryFilePath3.Text = VB.Left(gstrFileHistoryPath(3), 3) & "..." & VB.Right((gstrFileHistoryPath(3) & gstrFileHistoryName(3)), 20)
                                End If
                                mnuHistoryFilePath3.Visible = True
                            End If
                        End If
                End Select
            End If
        Loop

        Dim intLoop As Integer
        Dim j As Integer
        Dim blnContinue As Boolean = False

        intLoop = 0
        j = 0
        blnContinue = False

        ' This second pass walks slots 0 to 3. Entries whose file exists are numbered and shown.
        ' The others are hidden and, where possible, the later entries move up one place.
        While intLoop <= 3
            ' The combined path and name must be non-empty, and Dir$ must find the file on disk.
            If Len(gstrFileHistoryPath(intLoop) & gstrFileHistoryName(intLoop)) > 0 And Dir$(gstrFileHistoryPath(intLoop) & gstrFileHistoryName(intLoop)) <> "" Then

                Select Case intLoop
                    Case 0
                        ' Adds the '1. ' style prefix. The text has no number yet, because it was
                        ' set either while reading or by the shift below, which writes unnumbered
                        ' text.
                        mnuHistoryFilePath0.Text = intLoop + 1 & ". " & mnuHistoryFilePath0.Text
                        mnuHistoryFilePath0.ToolTipText = gstrFileHistoryPath(intLoop) & gstrFileHistoryName(intLoop)
                        mnuHistoryFilePath0.Visible = True
                        SepHistoryFilePath3.Visible = True
                    Case 1
                        mnuHistoryFilePath1.Text = intLoop + 1 & ". " & mnuHistoryFilePath1.Text
                        mnuHistoryFilePath1.ToolTipText = gstrFileHistoryPath(intLoop) & gstrFileHistoryName(intLoop)
                        mnuHistoryFilePath1.Visible = True
                        SepHistoryFilePath3.Visible = True
                    Case 2
                        mnuHistoryFilePath2.Text = intLoop + 1 & ". " & mnuHistoryFilePath2.Text
                        mnuHistoryFilePath2.ToolTipText = gstrFileHistoryPath(intLoop) & gstrFileHistoryName(intLoop)
                        mnuHistoryFilePath2.Visible = True
                        SepHistoryFilePath3.Visible = True
                    Case 3
                        mnuHistoryFilePath3.Text = intLoop + 1 & ". " & mnuHistoryFilePath3.Text
                        mnuHistoryFilePath3.ToolTipText = gstrFileHistoryPath(intLoop) & gstrFileHistoryName(intLoop)
                        mnuHistoryFilePath3.Visible = True
                        SepHistoryFilePath3.Visible = True
                End Select

            Else
                ' Hides and clears the slot's menu item. Its globals stay until the shift below
                ' overwrites them.
                Select Case intLoop
                    Case 0
                        mnuHistoryFilePath0.Visible = False
                        mnuHistoryFilePath0.ToolTipText = ""
                        mnuHistoryFilePath0.Text = ""
                    Case 1
                        mnuHistoryFilePath1.Visible = False
                        mnuHistoryFilePath1.ToolTipText = ""
                        mnuHistoryFilePath1.Text = ""
                    Case 2
                        mnuHistoryFilePath2.Visible = False

                        mnuHistoryFilePath2.ToolTipText = ""
                        mnuHistoryFilePath2.Text = ""
                    Case 3
                        mnuHistoryFilePath3.Visible = False
                        mnuHistoryFilePath3.ToolTipText = ""
                        mnuHistoryFilePath3.Text = ""
                End Select


                ' Slot 3 has no later slot to pull up, so it is only hidden.
                If (intLoop < 3) Then
                    blnContinue = False
                    'Check if the file is one of the last ones
                    For j = intLoop To 2
                        ' Scans slots intLoop to 2. A shift is made only when one of them holds an
                        ' entry; if all are empty, nothing is moved.
                        If Len(gstrFileHistoryPath(j) & gstrFileHistoryName(j)) = 0 Then
                            blnContinue = True
                        Else
                            blnContinue = False
                            'We cannot start changing order because there is a file in the position to move
                            Exit For
                        End If
                    Next
                    ' Example: slot 0's file is gone, slot 1 exists, and slots 2 and 3 are empty.
                    ' Slot 0 is hidden and the scan finds slot 0 filled, so slot 1 moves to slot
                    ' 0. Slot 0 is then checked again and shown as '1. ...', and slots 1 to 3 are
                    ' hidden.
                    If blnContinue = False Then

                        'We only need to change the files
                        For j = intLoop To 2
                            ' Each step copies slot j+1 into slot j and blanks slot j+1, and the
                            ' next step refills j+1 from j+2. After the loop every entry after
                            ' intLoop has moved up one, and slot 3 is Nothing.
                            gstrFileHistoryPath(j) = gstrFileHistoryPath(j + 1)
                            gstrFileHistoryName(j) = gstrFileHistoryName(j + 1)
                            gstrFileHistoryPath(j + 1) = Nothing
                            gstrFileHistoryName(j + 1) = Nothing

                            'Format For Whole strings
                            If (Len((gstrFileHistoryPath(j) & gstrFileHistoryName(j))) <= 23) Then
                                ' The moved entry's text uses the same 23, 3 and 20 rule but gets
                                ' no number. A moved slot that is empty gets empty text.
                                Select Case j
                                    Case 0
                                        mnuHistoryFilePath0.Text = gstrFileHistoryPath(j) & gstrFileHistoryName(j)
                                    Case 1
                                        mnuHistoryFilePath1.Text = gstrFileHistoryPath(j) & gstrFileHistoryName(j)
                                    Case 2
                                        mnuHistoryFilePath2.Text = gstrFileHistoryPath(j) & gstrFileHistoryName(j)
                                    Case 3
                                        mnuHistoryFilePath3.Text = gstrFileHistoryPath(j) & gstrFileHistoryName(j)
                                End Select
                            Else
                                'Format for large strings
                                Select Case j
                                    Case 0
                                        mnuHistoryFilePath0.Text = VB.Left(gstrFileHistoryPath(j), 3) & "..." & Strings.Right((gstrFileHistoryPath(j) & gstrFileHistoryName(j)), 20)
                                    Case 1
                                        mnuHistoryFilePath1.Text = VB.Left(gstrFileHistoryPath(j), 3) & "..." & Strings.Right((gstrFileHistoryPath(j) & gstrFileHistoryName(j)), 20)
                                    Case 2
                                        mnuHistoryFilePath2.Text = VB.Left(gstrFileHistoryPath(j), 3) & "..." & Strings.Right((gstrFileHistoryPath(j) & gstrFileHistoryName(j)), 20)
                                    Case 3
                                        mnuHistoryFilePath3.Text = VB.Left(gstrFileHistoryPath(j), 3) & "..." & Strings.Right((gstrFileHistoryPath(j) & gstrFileHistoryName(j)), 20)
                                End Select
                            End If
                        Next
                        ' With the decrement and the increment at the end of the loop, slot 0, 1 or 2
                        ' is examined again with its new entry. Each move empties one more slot at
                        ' the end, so the repeats stop.
                        If intLoop < 3 Then
                            intLoop = intLoop - 1
                        End If
                    End If
                End If
            End If
            intLoop = intLoop + 1
        End While

        ' The INI stays open through the whole menu pass and is closed only here or in the error
        ' handler.
        FileClose(i)

        Exit Sub

' Any runtime error, such as a non-numeric Monitor Period, closes the file and rewrites it with
' defaults. The default set has no recent-file lines, so the history is dropped from the file.
' Globals read before the error keep their values.
Err_INISETUP:
        FileClose(i)
        Sub_INISave(True)
    End Sub

    ''' <summary>
    ''' Writes the INI file that Sub_INISetup reads, one "key = value" line a setting. With
    ''' pblnDefault (no INI yet, or one that could not be read) the default settings are written;
    ''' otherwise the current ones, the recent-file list included.
    ''' </summary>
    Public Sub Sub_INISave(ByVal pblnDefault As Boolean)

        Dim i As Short
        Dim intLoop As Integer
        i = 0

        On Error GoTo Err_INISAVE

        ' Output mode creates the file or empties an existing one, so every setting has to be
        ' written on each save.
        i = FreeFile()
        FileOpen(i, gstrAppPath & gcstINIAppName & ".INI", OpenMode.Output, OpenAccess.Default)

        If pblnDefault Then
            ' Sub_INISetup matches keys by their literal text, so these constants must spell the
            ' same keys for values to be read back. Its Trim calls remove the spaces around '='.
            PrintLine(i, gcstINIConnecttype & " = 1")
            PrintLine(i, gcstINIPort & " = 1")
            PrintLine(i, gcstINITimeOutUser & " = 3000")
            PrintLine(i, gcstINITimesOfRetry & " = 3")
            PrintLine(i, gcstINIADLogPath & " = ")
            PrintLine(i, gcstINIENIP & " = ")
            PrintLine(i, gcstRTS_CTS_TimeOut & " = 0")
            ' A monitor period of 1 becomes a 1000 ms timer interval when read back.
            PrintLine(i, gcstINIMonitorPeriod & " = 1")
        Else
            ' Values are written as held, and Sub_INISetup checks their ranges again when reading
            ' them.
            PrintLine(i, gcstINIConnecttype & " = " & CStr(gbytTipoConexao))
            PrintLine(i, gcstINIPort & " = " & gstrNumPortaCom)
            PrintLine(i, gcstINITimeOutUser & " = " & CStr(glngTimeOutUser))
            PrintLine(i, gcstINITimesOfRetry & " = " & CStr(gbytNumRetrans))
            PrintLine(i, gcstINIADLogPath & " = " & strADLogDBPath)
            PrintLine(i, gcstINIENIP & " = " & gstrENIP)
            PrintLine(i, gcstRTS_CTS_TimeOut & " = " & CStr(glngRTSCTSTimerOut))
            PrintLine(i, gcstINIMonitorPeriod & " = " & CStr(gsngMonitorPeriod))
            ' The path of each slot comes before its name, as Sub_INISetup needs.
            For intLoop = 0 To gcstTotalRecentFile - 1
                ' A slot that is Nothing prints an empty value, which the reader ignores.
                ' Sub_INISetup reads only slots 0 to 3.
                PrintLine(i, gcstINIFileHistoryPath & " " & CStr(intLoop) & " = " & gstrFileHistoryPath(intLoop))
                PrintLine(i, gcstINIFileHistoryName & " " & CStr(intLoop) & " = " & gstrFileHistoryName(intLoop))
            Next
        End If

        FileClose(i)
        Exit Sub

Err_INISAVE:
        ' The error is not reported, and the file may be left partly written.
        FileClose(i)
    End Sub
#End Region

#End Region

End Class
