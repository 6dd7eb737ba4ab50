''' <summary>
''' Conversions of database values (DBNull or Nothing for an empty column) and of text to the
''' types the Aircraft and ACComponent classes hold. A value that is empty or can't be converted
''' gives the default the caller passes.
''' </summary>
Public Module Util

    Public Function NullSafeString(ByVal oValue As Object, ByVal sDefault As String) As String
        If oValue Is Nothing OrElse IsDBNull(oValue) Then
            Return sDefault
        End If
        Return oValue.ToString
    End Function

    ''' <summary>
    ''' Also takes text, such as the "380" of a component's AccumUsage, read in the current
    ''' culture.
    ''' </summary>
    Public Function NullSafeDouble(ByVal oValue As Object, ByVal dDefault As Double) As Double
        If oValue Is Nothing OrElse IsDBNull(oValue) OrElse Not IsNumeric(oValue) Then
            Return dDefault
        End If
        Return CDbl(oValue)
    End Function

    Public Function NullSafeInteger(ByVal oValue As Object, ByVal nDefault As Integer) As Integer
        If oValue Is Nothing OrElse IsDBNull(oValue) OrElse Not IsNumeric(oValue) Then
            Return nDefault
        End If
        Return CInt(oValue)
    End Function

    ''' <summary>
    ''' An empty Yes/No column reads as False.
    ''' </summary>
    Public Function NullSafeBoolean(ByVal oValue As Object) As Boolean
        If oValue Is Nothing OrElse IsDBNull(oValue) Then
            Return False
        End If
        Try
            Return CBool(oValue)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the text reads as a date in the current culture.
    ''' </summary>
    Public Function IsDate(ByVal sValue As String) As Boolean
        Return Information.IsDate(sValue)
    End Function

End Module
