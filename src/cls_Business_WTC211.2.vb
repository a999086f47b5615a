''' <summary>
''' Reads and writes three configuration values of the current equipment, keyed by the mnemonics
''' TYPIN, IH01 and IL01. Each getter selects the matching row from the [&lt;name&gt;_Config] table
''' in Trab.mdb under gstrAppPathDB, taking the table name from m_sstrNome after the call to
''' Sub_GetIDandNomeEqui. Each setter passes its mnemonic and the new value to
''' MDBFunInt_UpdateConfigWTC211. The two fields are the only state kept between calls.
''' </summary>
Public Class cls_Business_WTC211

    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""

    Friend Property GetTipoSensor() As Integer
        Get
            Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim lstrSql As String = "SELECT * FROM [" & m_sstrNome & "_Config] " & _
                                    "WHERE Mnemonico = " & "'" & "TYPIN" & "'" & " ;"
            ' Both branches below return the lookup result unchanged, so a -1 from
            ' MDBFunSng_GetValueFromConfig reaches the caller as -1.
            Dim tmpValue As Integer = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSql, "Mnemonico")
            If tmpValue <> -1 Then
                Return tmpValue
            Else
                Return -1
            End If
        End Get
        Set(ByVal value As Integer)
            MDBFunInt_UpdateConfigWTC211("TYPIN", value)
        End Set
    End Property

    Friend Property GetIndMax(ByVal pintCanal As Integer) As Integer
        Get
            Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim lstrSql As String = "SELECT * FROM [" & m_sstrNome & "_Config] " & _
                                    "WHERE Mnemonico = " & "'" & "IH01" & "'" & " ;"
            Dim tmpValue As Integer = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSql, "Mnemonico")
            If tmpValue <> -1 Then
                Return tmpValue
            Else
                Return -1
            End If
        End Get
        Set(ByVal value As Integer)
            MDBFunInt_UpdateConfigWTC211("IH01", value)
        End Set
    End Property

    Friend Property GetIndMin(ByVal pintCanal As Integer) As Integer
        Get
            Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim lstrSql As String = "SELECT * FROM [" & m_sstrNome & "_Config] " & _
                                    "WHERE Mnemonico = " & "'" & "IL01" & "'" & " ;"
            Dim tmpValue As Integer = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSql, "Mnemonico")
            If tmpValue <> -1 Then
                Return tmpValue
            Else
                Return -1
            End If
        End Get
        Set(ByVal value As Integer)
            MDBFunInt_UpdateConfigWTC211("IL01", value)
        End Set
    End Property


End Class
