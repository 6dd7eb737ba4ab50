''' <summary>
''' The list of recently opened database files. OpenFile is raised with the file the user picks.
''' </summary>
Public Class MruList
    Public Event OpenFile(ByVal file_name As String)
End Class
