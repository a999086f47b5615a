''' <summary>
''' Declares the class with no members, so it adds no fields, methods or behavior.
''' </summary>
Class frmWUI301_MonitoraStatus

End Class
