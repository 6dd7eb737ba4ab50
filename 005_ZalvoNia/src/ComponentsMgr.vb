''' <summary>
''' Section (tab) numbers that ACComponent.LoadComponents takes.
''' </summary>
Public Class ComponentsMgr
    Public Const ATYPE_AIRFRAME As Integer = 1
    Public Const ATYPE_ENGINE1 As Integer = 2
End Class
