''' <summary>
''' Resets and reads the per-channel settings of the open WUC711 file (its _Config and _Alarm tables in
''' gdbTrab), for frmWUC711AlarmeConfig. Same rules as cls_Bussines_WUC712.
''' </summary>
Public Class cls_Bussines_WUC711

#Region " Inicializa Parametros "

    ''' <summary>
    ''' Writes default values to each channel's _Config row and to both alarm rows of that channel
    ''' in the current equipment's tables.
    ''' </summary>
    Friend Sub Sub_InicializaPrms()
        Dim sintCanal As Short = 0
        Dim sintAlarme As Short = 0
        Dim sintLimiteCanais As Integer = 0
        Dim sintId As Integer = 0
        Dim sstrNome As String = ""
        Dim qdfConfig As DAO.QueryDef
        Dim qdfAlarm As DAO.QueryDef

        ' The equipment id sets how many channels are reset: ids 1 and 6 give 10, ids 2, 5 and 26
        ' give 16, and any other id leaves the limit at 0, so the loop runs no times.
        Call Sub_GetIDandNomeEqui(sintId, sstrNome)
        Select Case sintId
            Case 1, 6
                sintLimiteCanais = 10
            Case 2, 5, 26
                sintLimiteCanais = 16
        End Select

        ' Each QueryDef is built once with an empty name, which DAO keeps as a temporary query,
        ' and then run per channel. Only the table name is concatenated; channel and alarm go in
        ' as parameters.
        qdfConfig = gdbTrab.CreateQueryDef("", "PARAMETERS pCanal Short; UPDATE [" & sstrNome & "_Config] SET " & _
                    "TipoSensor = 13, PDecimal = 2, Offset = 0, Ind_Min = 0, Ind_Max = 10, Alarme_1 = 0, Alarme_2 = 0, " & _
                    "FreqMaxUnEng = 400 WHERE IndexCanal = pCanal ;")
        qdfAlarm = gdbTrab.CreateQueryDef("", "PARAMETERS pCanal Short, pAlarme Short; UPDATE [" & sstrNome & "_Alarm] SET " & _
                    "Cond_Alarme = 3, Histerese = 0, Espera = 0, SetPoint = 0 WHERE IndexCanal = pCanal AND Alarme = pAlarme ;")

        ' Example: id 2 gives 16 channels, each with one _Config update and two _Alarm updates, so
        ' 48 statements in all.
        For sintCanal = 1 To sintLimiteCanais
            qdfConfig.Parameters("pCanal").Value = sintCanal
            qdfConfig.Execute()
            ' Alarm numbers 1 and 2 pair with the Alarme_1 and Alarme_2 fields reset in _Config.
            For sintAlarme = 1 To 2
                qdfAlarm.Parameters("pCanal").Value = sintCanal
                qdfAlarm.Parameters("pAlarme").Value = sintAlarme
                qdfAlarm.Execute()
            Next sintAlarme
        Next sintCanal

    End Sub

#End Region

#Region " Canal "

    'Tipo do canal
    Friend ReadOnly Property intTipoSensor(ByVal pintCanal As Integer) As Integer
        Get
            ' Each channel property reads one named field through FunIntCampoCanal, so its 0 and
            ' -1 results carry through.
            Return FunIntCampoCanal(pintCanal, "TipoSensor")
        End Get
    End Property

    'Ponto decimal do canal
    Friend ReadOnly Property intPontoDecimal(ByVal pintCanal As Integer) As Integer
        Get
            Return FunIntCampoCanal(pintCanal, "PDecimal")
        End Get
    End Property

    'MaxCorrente
    Friend ReadOnly Property GetIndMax(ByVal pintCanal As Integer) As Integer
        Get
            Return FunIntCampoCanal(pintCanal, "Ind_Max")
        End Get
    End Property

    'MinCorrente
    Friend ReadOnly Property GetIndMin(ByVal pintCanal As Integer) As Integer
        Get
            Return FunIntCampoCanal(pintCanal, "Ind_Min")
        End Get
    End Property

    ''' <summary>
    ''' The field of the channel's _Config row: 0 when the channel has no row, -1 when the field is Null.
    ''' </summary>
    Private Function FunIntCampoCanal(ByVal pintCanal As Integer, ByVal pstrCampo As String) As Integer
        Dim sintId As Integer = 0
        Dim sstrNome As String = ""
        Dim qdfQuery As DAO.QueryDef
        Dim rRcst As DAO.Recordset
        Dim nRet As Integer = 0

        Call Sub_GetIDandNomeEqui(sintId, sstrNome)
        ' The field name is concatenated in brackets and the channel goes in as a parameter. A new
        ' temporary QueryDef is built on every call.
        qdfQuery = gdbTrab.CreateQueryDef("", "PARAMETERS pCanal Short; SELECT [" & pstrCampo & "] FROM [" & sstrNome & "_Config] WHERE IndexCanal = pCanal ;")
        qdfQuery.Parameters("pCanal").Value = pintCanal
        rRcst = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' With no matching row, nRet keeps its initial 0.
        If Not rRcst.EOF Then
            If Not IsDBNull(rRcst.Fields(pstrCampo).Value) Then
                nRet = CType(rRcst.Fields(pstrCampo).Value, Integer)
            Else
                nRet = -1
            End If
        End If
        ' The recordset is closed on both paths before the value is returned.
        rRcst.Close()
        Return nRet
    End Function

#End Region

End Class
