''' <summary>
''' Manages per-channel settings of the current equipment in the &lt;name&gt;_Config and
''' &lt;name&gt;_Alarm tables of the gdbTrab DAO database. Sub_InicializaPrms writes fixed defaults
''' to every channel that the equipment id maps to, and to both alarm rows of each of those
''' channels. Each of the three properties opens a dynaset on the &lt;name&gt;_Config row whose
''' IndexCanal equals the channel argument, reads or edits one column (TipoSensor, Ind_Max or
''' Ind_Min), and then closes the recordset. Rows are only updated and never inserted, so they must
''' already exist.
''' </summary>
Public Class cls_Bussines_WUC712

    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""

    Friend Sub Sub_InicializaPrms()

        Dim i As Short = 0
        Dim X As Short = 0
        Dim npntos As Integer = 0
        Dim strsql As String = String.Empty
        Dim mintId As Integer = 0
        Dim mstrNome As String = ""

        ' This routine works on local variables rather than the m_ fields that the properties
        ' pass.
        Sub_GetIDandNomeEqui(mintId, mstrNome)

        ' Channel count per equipment id: ids 1 and 6 give 10, and ids 2, 26 and 5 give 16. Ids 3,
        ' 4 and any other id leave npntos at 0, so For 1 To 0 runs no iterations and nothing is
        ' written.
        Select Case mintId
            Case 1, 6
                npntos = 10
            Case 2, 26
                npntos = 16
            Case 5
                npntos = 16
            Case 3
            Case 4
        End Select

        For i = 1 To CShort(npntos)
            ' Every channel receives the same literal defaults, so GetIndMin and GetIndMax return
            ' 0 and 10 after this runs until the values are changed.
            strsql = "UPDATE " & mstrNome & "_Config SET " & _
                     " TipoSensor = 13, PDecimal = 2, Offset = 0, Ind_Min = 0, Ind_Max =10, Alarme_1 = 0, Alarme_2 = 0, FreqMaxUnEng = 400 WHERE IndexCanal = " & i & ";"
            gdbTrab.Execute(strsql)
        Next

        ' Resets alarms 1 and 2 of each channel. For id 5 that means 16 config updates above and
        ' 32 alarm updates here.
        For X = 1 To 2
            For i = 1 To CShort(npntos)
                strsql = "UPDATE " & mstrNome & "_Alarm SET " & _
                         "Cond_Alarme = 3, Histerese = 0, Espera = 0, SetPoint = 0 WHERE IndexCanal = " & i & " AND Alarme = " & X & ";"
                gdbTrab.Execute(strsql)
            Next
        Next

    End Sub

    Friend Property GetTipoSensor(ByVal pintCanal As Integer) As Integer
        Get

            Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            Dim strsql As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' With no row for the channel, the getter result is never assigned and the property
            ' returns Integer's default of 0. A Null column returns -1.
            If Not rsTrab.EOF Then
                If Not IsDBNull(rsTrab.Fields("TipoSensor").Value) Then
                    GetTipoSensor = rsTrab.Fields("TipoSensor").Value
                Else
                    GetTipoSensor = -1
                End If
            End If

            rsTrab.Close()

        End Get
        Set(ByVal value As Integer)

            Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            Dim strsql As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' If the channel has no row, the value is discarded without an error.
            If Not rsTrab.EOF Then
                rsTrab.Edit()
                rsTrab.Fields("TipoSensor").Value = value
                rsTrab.Update()
            End If

            rsTrab.Close()

        End Set
    End Property
    ''' <summary>
    ''' Follows the same pattern as GetTipoSensor: a missing row gives 0, Null gives -1, and the
    ''' setter writes nothing when no row matches.
    ''' </summary>
    Friend Property GetIndMax(ByVal pintCanal As Integer) As Integer
        Get

            Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            Dim strsql As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsTrab.EOF Then
                If Not IsDBNull(rsTrab.Fields("Ind_Max").Value) Then
                    GetIndMax = rsTrab.Fields("Ind_Max").Value
                Else
                    GetIndMax = -1
                End If
            End If

            rsTrab.Close()

        End Get
        Set(ByVal value As Integer)

            Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            Dim strsql As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsTrab.EOF Then
                rsTrab.Edit()
                rsTrab.Fields("Ind_Max").Value = value
                rsTrab.Update()
            End If

            rsTrab.Close()

        End Set
    End Property
    ''' <summary>
    ''' Mirrors GetIndMax, but works on the Ind_Min column.
    ''' </summary>
    Friend Property GetIndMin(ByVal pintCanal As Integer) As Integer
        Get

            Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            Dim strsql As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsTrab.EOF Then
                If Not IsDBNull(rsTrab.Fields("Ind_Min").Value) Then
                    GetIndMin = rsTrab.Fields("Ind_Min").Value
                Else
                    GetIndMin = -1
                End If
            End If

            rsTrab.Close()

        End Get
        Set(ByVal value As Integer)

            Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            Dim strsql As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsTrab.EOF Then
                rsTrab.Edit()
                rsTrab.Fields("Ind_Min").Value = value
                rsTrab.Update()
            End If

            rsTrab.Close()

        End Set
    End Property
End Class
