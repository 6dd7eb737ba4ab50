''' <summary>
''' Asks the Windows shell library's IsOS export whether the running system is a server edition.
''' </summary>
Public Class OS
    Private Declare Function IsOS Lib "shlwapi.dll" Alias "#437" (ByVal os As Integer) As Boolean
    Private Const OS_ANYSERVER = 29
    Public Shared Function IsWindowsServer() As Boolean
        Dim BB As Boolean = False
        BB = IsOS(OS_ANYSERVER)
        Return BB
    End Function
End Class
