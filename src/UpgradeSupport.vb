' The DAO engine instance that the code reaches as UpgradeSupport.DAODBEngine_definst, or bare as
' DAODBEngine_definst (the DAO library itself stands in under stubs/DAO).
Module UpgradeSupport
    Friend DAODBEngine_definst As New DAO.DBEngine
End Module
