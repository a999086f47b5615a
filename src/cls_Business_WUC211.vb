''' <summary>
''' Reads and writes three single-valued settings of one piece of equipment, each stored as a
''' mnemonic-keyed row in the equipment's Config table in Trab.mdb. Each getter calls
''' Sub_GetIDandNomeEqui with the shared fields and builds a SELECT on the bracketed table named
''' after m_sstrNome. It then reads the value through MDBFunSng_GetValueFromConfig. Writes bypass
''' SQL here and go to MDBFunInt_UpdateConfigWUC211 with the mnemonic and value.
''' </summary>
Public Class cls_Business_WUC211

#Region " Membros "

    ''' <summary>
    ''' Passed with m_sstrNome to Sub_GetIDandNomeEqui before each query; shared by every property
    ''' of the class.
    ''' </summary>
    Private m_sintId As Integer = 0
    ''' <summary>
    ''' Table prefix: a name X turns into the table [X_Config].
    ''' </summary>
    Private m_sstrNome As String = ""
#End Region

#Region " Tipo de Sensor "

    ''' <summary>
    ''' Sensor type kept under mnemonic TYPIN, one row for the whole equipment.
    ''' </summary>
    Friend Property GetTipoSensor() As Integer
        Get
            Dim sSql As String
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'TYPIN' ;"
            'executamos o SQL e aguardamos o retorno 
            nRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

            ' A -1 from the lookup marks failure and is handed straight back, so callers must
            ' check for -1.
            If nRet <> -1 Then
                GetTipoSensor = nRet
            Else
                'Mensagem de erro
                GetTipoSensor = -1
            End If

        End Get
        Set(ByVal Value As Integer)
            'Atualiza banco da dados
            If MDBFunInt_UpdateConfigWUC211("TYPIN", Value) > 0 Then
            Else

            End If
        End Set
    End Property
#End Region

#Region " Habilita/Desabilita "        
    ''' <summary>
    ''' Maximum indication under mnemonic IH01, built the same way as GetTipoSensor; the setter
    ''' hands IH01 and the value to MDBFunInt_UpdateConfigWUC211.
    ''' </summary>
    Friend Property GetIndMax(ByVal pintCanal As Integer) As Integer
        Get
            Dim sSql As String
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'IH01' ;"
            'executamos o SQL e aguardamos o retorno 
            nRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

            If nRet <> -1 Then
                GetIndMax = nRet
            Else
                'Mensagem de erro
                GetIndMax = -1
            End If
        End Get
        Set(ByVal Value As Integer)
            If MDBFunInt_UpdateConfigWUC211("IH01", Value) > 0 Then
            Else
            End If
        End Set
    End Property

    ''' <summary>
    ''' Minimum counterpart of GetIndMax, stored under IL01.
    ''' </summary>
    Friend Property GetIndMin(ByVal pintCanal As Integer) As Integer
        Get
            Dim sSql As String
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'IL01' ;"
            'executamos o SQL e aguardamos o retorno 
            nRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

            If nRet <> -1 Then
                GetIndMin = nRet
            Else
                'Mensagem de erro
                GetIndMin = -1
            End If
        End Get
        Set(ByVal Value As Integer)
            If MDBFunInt_UpdateConfigWUC211("IL01", Value) > 0 Then
            Else
            End If
        End Set
    End Property

#End Region

End Class
