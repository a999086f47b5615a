''' <summary>
''' Business object of the WCC201 configuration screen, as cls_Business_WTC211 and
''' cls_Business_WUC211 are for theirs. frmWCC201_Config creates one with each instance; the
''' screen reads and writes its settings through Mod_WCC201, so no member is called here.
''' </summary>
Public Class cls_Business_WCC201

End Class
