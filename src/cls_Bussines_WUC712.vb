''' <summary>
''' Manages per-channel settings of one piece of equipment in the open gdbTrab database. A Config
''' table holds one row per IndexCanal, and an Alarm table holds one row per channel and alarm
''' number; both tables are named after the equipment name. Sub_InicializaPrms resets both tables to
''' defaults for the channel count that matches the equipment id. The properties read or write a
''' single Config field for one channel. Every member calls Sub_GetIDandNomeEqui before building its
''' SQL, and every property closes its recordset before returning.
''' </summary>
Public Class cls_Bussines_WUC712

#Region " Membros "

    ''' <summary>
    ''' Shared by all properties, each of which passes it with m_sstrNome to Sub_GetIDandNomeEqui
    ''' first; Sub_InicializaPrms uses locals instead.
    ''' </summary>
    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""

#End Region

#Region " Inicializa Parametros "

    ''' <summary>
    ''' Restores default settings for every channel of the equipment, with the channel count chosen
    ''' by equipment id. Example: id 2 gives 16 channels, so 16 Config updates run, then 2 × 16 = 32
    ''' Alarm updates. Ids 3, 4 and any id not listed leave the limit at 0, so neither loop runs and
    ''' nothing changes.
    ''' </summary>
    Friend Sub Sub_InicializaPrms()
        Dim sintCanal As Short = 0
        Dim sintAlarme As Short = 0
        Dim sintLimiteCanais As Integer = 0
        Dim sSql As String = String.Empty
        Dim sintId As Integer = 0
        Dim sstrNome As String = ""

        ' Fills locals here, so this routine leaves m_sintId and m_sstrNome untouched.
        Call Sub_GetIDandNomeEqui(sintId, sstrNome)
        Select Case sintId
            Case 1, 6
                sintLimiteCanais = 10
            Case 2, 26
                sintLimiteCanais = 16
            Case 5
                sintLimiteCanais = 16
            Case 3

            Case 4
        End Select

        'Loop Canais - Configurações
        For sintCanal = 1 To sintLimiteCanais
            ' Only existing rows change; a channel with no Config row matches nothing, and no row
            ' is inserted for it.
            sSql = "UPDATE " & sstrNome & "_Config SET " & _
                    " TipoSensor = 13, " & _
                    "PDecimal = 2, " & _
                    "Offset = 0, " & _
                    "Ind_Min = 0, " & _
                    "Ind_Max =10, " & _
                    "Alarme_1 = 0, " & _
                    "Alarme_2 = 0, " & _
                    "FreqMaxUnEng = 400 " & _
                    "WHERE IndexCanal = " & sintCanal & ";"
            gdbTrab.Execute(sSql)
        Next sintCanal


        'Loop Alarmes
        For sintAlarme = 1 To 2
            'Loop Canais
            For sintCanal = 1 To sintLimiteCanais
                ' Alarm rows are keyed by both channel and alarm number, so the outer loop covers
                ' alarms 1 and 2 across every channel.
                sSql = "UPDATE " & sstrNome & "_Alarm SET Cond_Alarme = 3, Histerese = 0, Espera = 0, SetPoint = 0 " & _
                                        "WHERE IndexCanal = " & sintCanal & " AND Alarme = " & sintAlarme & ";"
                gdbTrab.Execute(sSql)
            Next sintCanal
        Next sintAlarme

    End Sub

#End Region

#Region " Tipo Senssor "

    'Tipo do canal
    Friend Property GetTipoSensor(ByVal pintCanal As Integer) As Integer
        Get
            Dim sSql As String
            Dim rRcst As DAO.Recordset
            Dim nRet As Integer

            ' The table name is taken from m_sstrNome after this call; unlike the other files,
            ' these queries leave the name unbracketed.
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            'executamos o SQL e aguardamos o retorno 
            rRcst = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' With no row for the channel nRet keeps its default of 0; a Null TipoSensor gives -1.
            If Not rRcst.EOF Then
                If Not IsDBNull(rRcst.Fields("TipoSensor").Value) Then
                    nRet = CType(rRcst.Fields("TipoSensor").Value, Integer)
                Else
                    'Mensagem de erro
                    nRet = -1
                End If
            End If
            rRcst.Close()
            Return nRet
        End Get
        Set(ByVal Value As Integer)
            Dim rRcst As DAO.Recordset
            Dim sSql As String

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            rRcst = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' DAO requires Edit before a field can be assigned, and Update commits the change;
            ' when the channel has no row, nothing is written.
            If Not rRcst.EOF Then
                rRcst.Edit()
                rRcst.Fields("TipoSensor").Value = Value
                rRcst.Update()
            End If
            rRcst.Close()
        End Set
    End Property

#End Region

#Region " Ponto Decimal "

    'Ponto decimal do canal: 0 sem linha do canal, -1 se Null
    Friend ReadOnly Property intPontoDecimal(ByVal pintCanal As Integer) As Integer
        Get
            Dim qdfQuery As DAO.QueryDef
            Dim rRcst As DAO.Recordset
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            ' The channel is sent as a typed Short parameter instead of being pasted into the
            ' text. The empty name keeps the QueryDef temporary, and a snapshot is enough because
            ' the value is only read.
            qdfQuery = gdbTrab.CreateQueryDef("", "PARAMETERS pCanal Short; SELECT PDecimal FROM [" & m_sstrNome & "_Config] WHERE IndexCanal = pCanal ;")
            qdfQuery.Parameters("pCanal").Value = pintCanal
            rRcst = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
            If Not rRcst.EOF Then
                If Not IsDBNull(rRcst.Fields("PDecimal").Value) Then
                    nRet = CType(rRcst.Fields("PDecimal").Value, Integer)
                Else
                    nRet = -1
                End If
            End If
            rRcst.Close()
            Return nRet
        End Get
    End Property

#End Region

#Region " Indicação Máxima/Mínima "

    'MaxCorrente
    Friend Property GetIndMax(ByVal pintCanal As Integer) As Integer
        Get
            Dim sSql As String
            Dim rRcst As DAO.Recordset
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            rRcst = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            'executamos o SQL e aguardamos o retorno 
            If Not rRcst.EOF Then
                ' Same return rules as GetTipoSensor: 0 when the channel has no row, -1 when
                ' Ind_Max is Null.
                If Not IsDBNull(rRcst.Fields("Ind_Max").Value) Then
                    nRet = CType(rRcst.Fields("Ind_Max").Value, Integer)
                Else
                    nRet = -1
                End If
            End If
            rRcst.Close()
            Return nRet
        End Get
        Set(ByVal Value As Integer)
            Dim rRcst As DAO.Recordset
            Dim sSql As String

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            rRcst = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Edit, assign, then Update; a missing channel row is silently skipped.
            If Not rRcst.EOF Then
                rRcst.Edit()
                rRcst.Fields("Ind_Max").Value = Value
                rRcst.Update()
            End If
            rRcst.Close()
        End Set
    End Property

    'MinCorrente
    Friend Property GetIndMin(ByVal pintCanal As Integer) As Integer
        Get
            Dim sSql As String
            Dim rRcst As DAO.Recordset
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            rRcst = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            'executamos o SQL e aguardamos o retorno 
            If Not rRcst.EOF Then
                ' Returns 0 when no row exists and -1 when Ind_Min is Null, as the other getters
                ' do.
                If Not IsDBNull(rRcst.Fields("Ind_Min").Value) Then
                    nRet = CType(rRcst.Fields("Ind_Min").Value, Integer)
                Else
                    nRet = -1
                End If
            End If
            rRcst.Close()
            Return nRet
        End Get
        Set(ByVal Value As Integer)
            Dim rRcst As DAO.Recordset
            Dim sSql As String

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            rRcst = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Writes Ind_Min only when the channel's row exists; Update must follow the assignment
            ' for the change to be saved.
            If Not rRcst.EOF Then
                rRcst.Edit()
                rRcst.Fields("Ind_Min").Value = Value
                rRcst.Update()
            End If
            rRcst.Close()
        End Set
    End Property

#End Region

End Class
