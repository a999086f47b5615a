''' <summary>
''' Reads and writes three settings of one piece of equipment, each kept as a row keyed by a
''' mnemonic in that equipment's Config table inside Trab.mdb. Every getter first passes the shared
''' fields to Sub_GetIDandNomeEqui. It then builds a SELECT on the table named after m_sstrNome and
''' hands the query to MDBFunSng_GetValueFromConfig. Every setter skips SQL and passes the mnemonic
''' and value to MDBFunInt_UpdateConfigWTC211.
''' </summary>
Public Class cls_Business_WTC211

#Region " Membros "

    ''' <summary>
    ''' Handed to Sub_GetIDandNomeEqui together with m_sstrNome at the start of every getter; both
    ''' fields are shared by all three properties.
    ''' </summary>
    Private m_sintId As Integer = 0
    ''' <summary>
    ''' Used as the table prefix: with a name X the getters query [X_Config], and the brackets let
    ''' the name contain spaces.
    ''' </summary>
    Private m_sstrNome As String = ""
#End Region

#Region " Tipo de Sensor "

    ''' <summary>
    ''' Sensor type stored under mnemonic TYPIN, one value for the whole equipment rather than per
    ''' channel.
    ''' </summary>
    Friend Property GetTipoSensor() As Integer
        Get
            Dim sSql As String
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'TYPIN' ;"
            'executamos o SQL e aguardamos o retorno 
            nRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

            ' -1 is the lookup's failure marker and is returned as is, so a stored value of -1
            ' reads the same as a failed lookup.
            If nRet <> -1 Then
                GetTipoSensor = nRet
            Else
                'Mensagem de erro
                GetTipoSensor = -1
            End If

        End Get
        Set(ByVal Value As Integer)
            'Atualiza banco da dados
            If MDBFunInt_UpdateConfigWTC211("TYPIN", Value) > 0 Then
            Else

            End If
        End Set
    End Property
#End Region

#Region " Habilita/Desabilita "        
    ''' <summary>
    ''' Maximum indication under mnemonic IH01; the read follows the same query-and-lookup steps as
    ''' GetTipoSensor, and the write goes through MDBFunInt_UpdateConfigWTC211.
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
            If MDBFunInt_UpdateConfigWTC211("IH01", Value) > 0 Then
            Else
            End If
        End Set
    End Property

    ''' <summary>
    ''' Minimum counterpart of GetIndMax, read and written under mnemonic IL01.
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
            If MDBFunInt_UpdateConfigWTC211("IL01", Value) > 0 Then
            Else
            End If
        End Set
    End Property

#End Region

End Class
