''' <summary>
''' Reads the sensor type, decimal point and indication limits of the WUC401 (one channel, mnemonics
''' ending in 01) from the configuration table named after the current equipment.
''' </summary>
Public Class cls_Business_WUC401

#Region " Membros "

    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""
#End Region

    Private Function FunIntGetConfig(ByVal pstrMnemonico As String) As Integer
        Dim sSql As String

        Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

        sSql = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = '" & pstrMnemonico & "' ;"
        'executamos o SQL e aguardamos o retorno; -1 = não lido
        FunIntGetConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")
    End Function

#Region " Tipo de Sensor "

    Friend ReadOnly Property GetTipoSensor(ByVal pintCanal As Integer) As Integer
        Get
            GetTipoSensor = FunIntGetConfig("TS01")
        End Get
    End Property

    Friend ReadOnly Property GetPontoDecimal(ByVal pintCanal As Integer) As Integer
        Get
            GetPontoDecimal = FunIntGetConfig("PD01")
        End Get
    End Property
#End Region

#Region " Indicação Máxima / Mínima "

    Friend ReadOnly Property GetIndMax(ByVal pintCanal As Integer) As Integer
        Get
            GetIndMax = FunIntGetConfig("IH01")
        End Get
    End Property

    Friend ReadOnly Property GetIndMin(ByVal pintCanal As Integer) As Integer
        Get
            GetIndMin = FunIntGetConfig("IL01")
        End Get
    End Property
#End Region

End Class
