' Shows the logging state of four rules and downloads a list of files from the WED701.
' WED701_AtualizaLeds reads rule flags from the shared status array and turns a bulb and a label
' on or off for each rule. FunBlnBaixarTodosArquivos walks the shared download list and sends one
' download command per file. Before each send it sets shared globals for the file's path and frame
' count, and it marks each file's ListView row with a success or failure icon.
Option Explicit On

Imports GraphicsServer.GSNet.Widgets
Imports System.ComponentModel
Partial Public Class frmWED701_Comm
    Inherits System.Windows.Forms.Form

    Public Sub WED701_AtualizaLeds()

        Dim lngIdEquipamento As Integer = 0
        Dim strNmEquipamento As String = ""
        Call Sub_GetIDandNomeEqui(lngIdEquipamento, strNmEquipamento)

        Try

            ' Entries 2 to 5 hold the flags for rules 1 to 4. A non-numeric entry or a too-short
            ' array throws here and goes to the Catch.
            Dim RegraStatus1 As Integer = CInt(gstrArrayStatus(2))
            Dim RegraStatus2 As Integer = CInt(gstrArrayStatus(3))
            Dim RegraStatus3 As Integer = CInt(gstrArrayStatus(4))
            Dim RegraStatus4 As Integer = CInt(gstrArrayStatus(5))

            ' Each widget's first device is a stop light, and its first bulb stands for the rule.
            Dim Semaforo1 As StopLight = VbWidgetSRegra1.Widget.DeviceList.Item(0)
            Dim Luz1 As Bulb = Semaforo1.BulbList.GetBulb(0)

            Dim Semaforo2 As StopLight = VbWidgetSRegra2.Widget.DeviceList.Item(0)
            Dim Luz2 As Bulb = Semaforo2.BulbList.GetBulb(0)

            Dim Semaforo3 As StopLight = VbWidgetSRegra3.Widget.DeviceList.Item(0)
            Dim Luz3 As Bulb = Semaforo3.BulbList.GetBulb(0)

            Dim Semaforo4 As StopLight = VbWidgetSRegra4.Widget.DeviceList.Item(0)
            Dim Luz4 As Bulb = Semaforo4.BulbList.GetBulb(0)

            lblStatusRegra1.Visible = True
            lblStatusRegra2.Visible = True
            lblStatusRegra3.Visible = True
            lblStatusRegra4.Visible = True


            ' Only 1 means logging. Any other value, such as 0 or 2, turns the bulb off and shows
            ' "Não Logando".
            If RegraStatus1 = 1 Then
                Luz1.IsActive = True
                lblStatusRegra1.Text = "Logando"
            Else
                Luz1.IsActive = False
                lblStatusRegra1.Text = "Não Logando"
            End If

            If RegraStatus2 = 1 Then
                Luz2.IsActive = True
                lblStatusRegra2.Text = "Logando"
            Else
                Luz2.IsActive = False
                lblStatusRegra2.Text = "Não Logando"
            End If

            If RegraStatus3 = 1 Then
                Luz3.IsActive = True
                lblStatusRegra3.Text = "Logando"
            Else
                Luz3.IsActive = False
                lblStatusRegra3.Text = "Não Logando"
            End If

            If RegraStatus4 = 1 Then
                Luz4.IsActive = True
                lblStatusRegra4.Text = "Logando"
            Else
                Luz4.IsActive = False
                lblStatusRegra4.Text = "Não Logando"
            End If

            ' Repaints each group box at once so the new bulb states appear.
            gbStatusR1.Refresh()
            gbStatusR2.Refresh()
            gbStatusR3.Refresh()
            gbStatusR4.Refresh()

        Catch ex As Exception
            ' Rules set before the failure keep their new state, and all four labels have already
            ' been made visible.
            Mod_General.Mod_ShowFormMessageError("Erro leitura STATUS", "Este problema pode estar associado a configuração da regra.", 4)
        End Try

    End Sub

    ''' <summary>
    ''' Baixar todos os arquivos gravados dentro da memória WED701.
    ''' </summary>
    Public Function FunBlnBaixarTodosArquivos() As Boolean

        Try

            ' The upper bound is Length - 1, so three entries loop over 0 to 2. An empty list
            ' gives -1, the loop does not run, and the function returns True.
            Dim lngTamanho As Short = gstructBaixarTodosArquivos.Length - 1

            For i As Short = 0 To lngTamanho

                ' Cleared before each file.
                gdblTimeCycle = 0

                ' For a file named A.TXT, the command is "DL200 DWL A.TXT".
                Dim strComando As String = "DL200 DWL " & gstructBaixarTodosArquivos(i).Nome

                gstrArquivoWED701 = gstructBaixarTodosArquivos(i).Caminho
                Mod_WED701.glngNumFramesWED701BaixarArquivo = gstructBaixarTodosArquivos(i).slngTamanho

                Dim blnFileExiste As Boolean

                blnFileExiste = My.Computer.FileSystem.FileExists(gstrArquivoWED701)

                ' If the user declines to overwrite, the file is not downloaded and its icon stays
                ' as it was. An accepted overwrite sends the old file to the Recycle Bin.
                If blnFileExiste = True Then
                    If MsgBox("Existe um arquivo com o mesmo nome no caminho abaixo: " & gstrArquivoWED701 & " Você quer substituí-lo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        My.Computer.FileSystem.DeleteFile(gstrArquivoWED701, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                        Dim blnOK As Boolean = FunBlnSendCmdBaixarTodosArquivos(strComando, gstructBaixarTodosArquivos(i).Nome)
                        If blnOK = True Then
                            ' Row i must match list entry i. Icon 1 means success and icon 2 means
                            ' failure.
                            ListView1.Items(i).ImageIndex = 1
                        Else
                            ListView1.Items(i).ImageIndex = 2
                        End If
                    Else
                        Application.UseWaitCursor = False
                    End If
                Else
                    Dim blnOK As Boolean = FunBlnSendCmdBaixarTodosArquivos(strComando, gstructBaixarTodosArquivos(i).Nome)
                    If blnOK = True Then
                        ListView1.Items(i).ImageIndex = 1
                    Else
                        ListView1.Items(i).ImageIndex = 2
                    End If
                End If

                ' Cancellation is checked only after a file finishes.
                If gblnCancelTransfData = True Then
                    Exit For
                End If

            Next

            Application.UseWaitCursor = False
            ' Returns True even when some downloads failed, since failures only show as icons. An
            ' exception skips this line, so the function returns False.
            FunBlnBaixarTodosArquivos = True

        Catch ex As Exception
            Application.UseWaitCursor = False
        End Try

    End Function

End Class
