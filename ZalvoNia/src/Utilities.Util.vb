Namespace Utilities

    ''' <summary>
    ''' The customer's details that the start-up sends with its access log.
    ''' </summary>
    Public Class Util

        ''' <summary>
        ''' The number the user entered as Customer Number in My Information (My.Settings.MyProductNum).
        ''' </summary>
        Public Function GetCustomerNum(ByVal sProduct As String, ByVal sVersion As String) As String
            Return My.Settings.MyProductNum
        End Function

        Public Function GetDaysRemaining(ByVal sProduct As String, ByVal sVersion As String) As Integer
            Return New Global.ZalvoNia.Util().GetDaysRemaining(sProduct, sVersion)
        End Function

    End Class

End Namespace
