' Defines a splash screen form that adds no behaviour of its own.
Option Strict On
Option Explicit On

Public NotInheritable Class SplashScreen1

    ''' <summary>
    ''' Empty Load handler, so loading runs no extra code.
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
