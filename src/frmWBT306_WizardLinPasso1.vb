''' <summary>
''' Declares a public class that adds no members or behaviour here.
''' </summary>
Public Class frmWBT306_WizardLinPasso1

End Class
