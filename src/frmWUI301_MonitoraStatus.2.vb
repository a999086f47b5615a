''' <summary>
''' Declares an assembly-visible class whose body adds no members or behavior.
''' </summary>
Friend Class frmWUI301_MonitoraStatus

End Class
