' Keeps the working database (gdbTrab, stored as Trab.mdb) in step with the equipment
' configuration. One routine encodes the current configuration name and the PC clock as
' fixed-width character strings and records that time in the Equipamento table. Two helpers read
' or write one date column on that table's first record. Another closes the open configuration and
' rebuilds Trab.mdb from Branco.mdb. Because that reset replaces gdbTrab, the other routines work
' against whichever database it opened last.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Module Mod_Comm


    Public Sub Sub_GetConfigurationNameAndDataTime(ByRef pstrConfigName As String, ByRef pstrDateTime As String)

        Dim lngAno As Integer
        Dim Count As Short
        Dim lstrArquivoConfig As String
        Dim lintMes As Integer
        Dim lintDia As Integer
        Dim lintHora As Integer
        Dim lintMinuto As Integer
        Dim lintSegundo As Integer

        'retornar o arquivo de configuração atual
        lstrArquivoConfig = Left(gstrArquivoConfigAtual, 32)

        ' Left cuts the name to 32 characters and this loop pads shorter names with Chr(0), so the
        ' field is always exactly 32 characters; for example "ABC" gets 29 Chr(0) characters
        ' appended.
        If Len(gstrArquivoConfigAtual) < 32 Then
            For Count = Len(gstrArquivoConfigAtual) + 1 To 32
                lstrArquivoConfig = lstrArquivoConfig & Chr(0)
            Next Count
        End If

        'Configuration Name
        pstrConfigName = lstrArquivoConfig

        'Data time to download configuration from equipament
        lngAno = 0
        lintMes = 0
        lintDia = 0
        lintHora = 0
        lintMinuto = 0
        lintSegundo = 0

        Dim ldatAgora As Date
        'salva data do pc para gravação na .dwl, se erro, provável falta de
        '        rodar config do programa pelo write2dev

        ldatAgora = Now
        VB6.Format(ldatAgora, "dd/mm/yy HH:mm:ss")

        ' Stamps DataDwl on the first Equipamento record; on an empty table nothing is written.
        MCO_FunBlnGravarDataDwl(ldatAgora)
        Dim rsEquipa As DAO.Recordset
        rsEquipa = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsEquipa.EOF Then
            ' DataInicial is written only while it is still null, so it keeps the first timestamp
            ' ever stored.
            If IsDBNull(rsEquipa.Fields("DataInicial").Value) Then
                rsEquipa.Edit()
                rsEquipa.Fields("DataInicial").Value = ldatAgora
                rsEquipa.Update()
                Dim objForm As System.Windows.Forms.Form
                For Each objForm In My.Application.OpenForms
                    If objForm.Name = "frmSelecEquip" Then
                        frmSelecEquip.lblDataDwlD.Text = ldatAgora
                    End If
                Next
            End If
        End If
        rsEquipa.Close()

        ' Whenever frmSelecEquip is open, its label shows the time just captured.
        Dim objForm_B As System.Windows.Forms.Form
        For Each objForm_B In My.Application.OpenForms
            If objForm_B.Name = "frmSelecEquip" Then
                frmSelecEquip.lblDataDwlD.Text = ldatAgora
            End If
        Next

        lintMes = ldatAgora.Month
        lintDia = ldatAgora.Day
        lintHora = ldatAgora.Hour
        lintMinuto = ldatAgora.Minute
        lintSegundo = ldatAgora.Second

        lngAno = ldatAgora.Year
        ' The year is stored as an offset: it subtracts gcstReconnectWaitTime when the year is at
        ' least that value, otherwise 1900, so 1999 would become 99 under the 1900 branch.
        If lngAno >= gcstReconnectWaitTime Then
            lngAno = lngAno - gcstReconnectWaitTime
        Else
            lngAno = lngAno - 1900
        End If

        ' Six one-character fields, each holding a number as its character code; on 3 March at
        ' 14:05:09 the last five are Chr(3), Chr(3), Chr(14), Chr(5), Chr(9).
        pstrDateTime = Chr(lngAno) & Chr(lintMes) & Chr(lintDia) & Chr(lintHora) & Chr(lintMinuto) & Chr(lintSegundo)

    End Sub


    ''' <summary>
    ''' Returns True with DataFinal from the first Equipamento record, or False on an empty table,
    ''' leaving pdatDataFinal unchanged.
    ''' </summary>
    Public Function MCO_FunBlnPegarDataFinal(ByRef pdatDataFinal As Date) As Boolean
        Dim rsEquipamento As DAO.Recordset

        rsEquipamento = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsEquipamento.EOF Then
            pdatDataFinal = CDate(rsEquipamento.Fields("DataFinal").Value)
            MCO_FunBlnPegarDataFinal = True
        Else
            MCO_FunBlnPegarDataFinal = False
        End If
        rsEquipamento.Close()
    End Function
    ''' <summary>
    ''' Same first-record pattern as above, but writes DataDwl; returns False without writing when
    ''' the table is empty.
    ''' </summary>
    Public Function MCO_FunBlnGravarDataDwl(ByVal pdatDataFinal As Date) As Boolean
        Dim rsEquipamento As DAO.Recordset

        rsEquipamento = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsEquipamento.EOF Then
            rsEquipamento.Edit()
            rsEquipamento.Fields("DataDwl").Value = pdatDataFinal
            rsEquipamento.Update()
            MCO_FunBlnGravarDataDwl = True
        Else
            MCO_FunBlnGravarDataDwl = False
        End If
        rsEquipamento.Close()
    End Function
    Public Sub Sub_VerificarSeConfigAberta(ByRef pblnCancel As Boolean)

        Dim blankDB As String
        Dim trabDB As String
        Dim mensa As MsgBoxResult
        Dim childFrms() As System.Windows.Forms.Form
        Dim Index As Integer
        Dim TempFiledir As String

        'Verificar se tem arquivo aberto, se esta salvo ou não
        If (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False) Or (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified = True) Then
            mensa = MsgBox(GetStrings(180 + gintLanguage), CType(MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, MsgBoxStyle), GetStrings(195 + gintLanguage))
            ' Cancel returns before anything is closed, so the caller can abort; on any other path
            ' pblnCancel is left as passed in.
            If mensa = MsgBoxResult.Cancel Then
                pblnCancel = True
                Exit Sub
            ElseIf mensa = MsgBoxResult.Yes Then
                frmMain.cmdFileSave()
            End If
        End If
        childFrms = frmMain.MdiChildren

        'Fecha Frms que estiverem abertas listar informação no Frm de status
        For Index = 0 To (childFrms.Length() - 1)
            childFrms(Index).Close()
        Next

        'Elimina temporario 
        trabDB = Dir(gstrAppPathDB & "Trab.mdb", FileAttribute.Normal)

        ' The database is closed before Kill, because an open Trab.mdb file cannot be deleted.
        gdbTrab.Close()

        If StrComp(trabDB, "Trab.mdb", vbTextCompare) = 0 Then
            Kill(gstrAppPathDB & "Trab.mdb")
        End If

        blankDB = gstrAppPathDB & "Branco.mdb"
        TempFiledir = gstrAppPathDB & "Trab.mdb"

        ' CompactDatabase writes a compacted copy of the blank template as the new Trab.mdb; the
        ' destination must not already exist, which is why the old file is removed first.
        DAODBEngine_definst.CompactDatabase(blankDB, TempFiledir)

        gdbTrab = DAODBEngine_definst.OpenDatabase(TempFiledir)

        'Disable all menus in the begining
        frmMain.Sub_EnableMenusStart(False)
        'Coloca indicação de mudança de estado
        frmMain.Sub_IndicarMudanca(False)
        ' With FileOpened False, the next call to this routine skips the save prompt.
        gobjFileStatus.FileOpened = False

        'Define os status de file para fechado, e zera o conteudo do status bar e title
        frmMain.Text = "Garravel"
        frmMain.stBarTitle.Text = Nothing
        frmMain.stBarLblEquip.Text = Nothing
        frmMain.stBarLblOnOff.Text = Nothing

    End Sub


End Module
