Imports System.Data.OleDb

''' <summary>
''' Conversions of database values (DBNull or Nothing for an empty column) and of text to the
''' types the forms and data classes hold, the work database connection, and the registration's
''' days left. A value that is empty or can't be converted gives the default the caller passes.
''' </summary>
Public Class Util

    Public Shared Function NullSafeString(ByVal oValue As Object, ByVal sDefault As String) As String
        If oValue Is Nothing OrElse IsDBNull(oValue) Then
            Return sDefault
        End If
        Return oValue.ToString
    End Function

    ''' <summary>
    ''' Also takes text, such as a text box's "1,234.5", read in the current culture.
    ''' </summary>
    Public Shared Function NullSafeDouble(ByVal oValue As Object, ByVal dDefault As Double) As Double
        If oValue Is Nothing OrElse IsDBNull(oValue) OrElse Not IsNumeric(oValue) Then
            Return dDefault
        End If
        Return CDbl(oValue)
    End Function

    Public Shared Function NullSafeInteger(ByVal oValue As Object, ByVal nDefault As Integer) As Integer
        If oValue Is Nothing OrElse IsDBNull(oValue) OrElse Not IsNumeric(oValue) Then
            Return nDefault
        End If
        Return CInt(oValue)
    End Function

    ''' <summary>
    ''' An empty Yes/No column reads as False.
    ''' </summary>
    Public Shared Function NullSafeBoolean(ByVal oValue As Object) As Boolean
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
    Public Shared Function IsDate(ByVal sValue As String) As Boolean
        Return Information.IsDate(sValue)
    End Function

    ''' <summary>
    ''' Opens a connection to the work database (ZalvoNia.m_WorkConnStr) into cn and returns True;
    ''' the caller closes it. A failure to open throws.
    ''' </summary>
    Public Shared Function GetWorkDBConnection(ByRef cn As OleDbConnection) As Boolean
        cn = New OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Return True
    End Function

    ''' <summary>
    ''' The registration's days left (Registration.GetRemainingActiveDays); one count for every
    ''' product and version. An unregistered copy has none, and its registry is left alone.
    ''' </summary>
    Public Function GetDaysRemaining(ByVal sProduct As String, ByVal sVersion As String) As Integer
        Dim reg As New Registration()
        If Not reg.IsApplicationRegistered() Then Return 0
        Return reg.GetRemainingActiveDays()
    End Function

    ''' <summary>
    ''' The text as the hex codes of its ASCII characters, two digits each, for a registry key
    ''' name. For example "A1" gives "4131".
    ''' </summary>
    Public Function CreateASCIIProductNameVersionStr(ByVal sText As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each b As Byte In System.Text.Encoding.ASCII.GetBytes(sText)
            sb.Append(b.ToString("X2"))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Mono's shell execute starts programs only: on Linux an existing file goes to the desktop's
    ''' opener (xdg-open), as the "Open" verb hands it to its application on Windows.
    ''' </summary>
    Public Shared Sub UseDesktopOpener(ByVal info As ProcessStartInfo)
        If Environment.OSVersion.Platform <> PlatformID.Unix OrElse Not IO.File.Exists(info.FileName) Then Return
        info.Arguments = """" & info.FileName.Replace("\", "/") & """"
        info.FileName = "xdg-open"
    End Sub

    ''' <summary>
    ''' Puts the number typed in the box into its Value, within its Minimum and Maximum. Mono's
    ''' NumericUpDown misses the first keystroke after it wrote its own text, and its Value then
    ''' keeps the old number when a button is clicked at once.
    ''' </summary>
    Public Shared Sub TakeTypedNumber(ByVal box As NumericUpDown)
        Dim nTyped As Decimal
        If Decimal.TryParse(box.Text, nTyped) Then box.Value = Math.Max(box.Minimum, Math.Min(box.Maximum, nTyped))
    End Sub

End Class
