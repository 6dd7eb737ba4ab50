''' <summary>
''' Section (tab) numbers that ACComponent.LoadComponents takes.
''' </summary>
Public Class ComponentsMgr
    Public Const ATYPE_AIRFRAME As Integer = ACComponent._Tabs.Airframe
    Public Const ATYPE_ENGINE1 As Integer = ACComponent._Tabs.Engine1
End Class
