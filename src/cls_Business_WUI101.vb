''' <summary>
''' Reads and writes the sensor type and indication limits of the WUI101 through the configuration
''' table named after the current equipment (TYPIN, ENGHI, ENGLO).
''' </summary>
Public Class cls_Business_WUI101

#Region " Membros "

    ''' <summary>
    ''' Passed to Sub_GetIDandNomeEqui at the start of every property read; the name then prefixes
    ''' the _Config table queried.
    ''' </summary>
    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""
#End Region

#Region " Tipo de Sensor "

    Friend ReadOnly Property GetTipoSensor() As Integer
        Get
            Dim sSql As String
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            ' The mnemonic is the only filter, so the value comes from the TYPIN row of the
            ' current equipment's table.
            sSql = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'TYPIN' ;"
            nRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

            ' Both branches yield nRet, so the property returns whatever
            ' MDBFunSng_GetValueFromConfig gave, with -1 passed through unchanged.
            If nRet <> -1 Then
                GetTipoSensor = nRet
            Else
                GetTipoSensor = -1
            End If
        End Get
    End Property
#End Region

#Region " Indicação máxima e mínima "
    ''' <summary>
    ''' pintCanal does not enter the query, so every channel reads the same ENGHI row.
    ''' </summary>
    Friend ReadOnly Property GetIndMax(ByVal pintCanal As Integer) As Integer
        Get
            Dim sSql As String
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'ENGHI' ;"
            nRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

            If nRet <> -1 Then
                GetIndMax = nRet
            Else
                GetIndMax = -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same lookup as GetIndMax on the ENGLO row; the channel argument is not used either.
    ''' </summary>
    Friend ReadOnly Property GetIndMin(ByVal pintCanal As Integer) As Integer
        Get
            Dim sSql As String
            Dim nRet As Integer

            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            sSql = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'ENGLO' ;"
            nRet = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

            If nRet <> -1 Then
                GetIndMin = nRet
            Else
                GetIndMin = -1
            End If
        End Get
    End Property
#End Region

End Class
