''' <summary>
''' The four file paths are Shared and are set by the constructor, which LoadSingleItems runs
''' first; the assembly callers construct an instance before LoadAssemblyItems.
''' </summary>
<Serializable()>
Public Class ShelfComponentCollection
    Inherits List(Of ShelfComponent)
    ''' <summary>
    ''' In a remote session these four paths sit under the per-user LocalUserAppDataPath; otherwise
    ''' they sit under the machine-wide CommonApplicationData folder. Each construction sets them
    ''' again, so the latest instance decides which shelf files are used.
    ''' </summary>
    Private Shared SingleItemShelfFileName As String
    Private Shared SingleItemShelfFileBackupName As String
    Private Shared AssemblyShelfFileName As String
    Private Shared AssemblyShelfFileBackupName As String
    ''' <summary>
    ''' StreamWriter overwrites the whole file, and no backup is taken on save. The ZalvoNia folder
    ''' must already exist, or the writer throws.
    ''' </summary>
    Public Sub SaveSingleItems()
        ' XmlSerializer writes each item's public read/write properties. A property without both a
        ' public getter and setter is not saved.
        Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(ShelfComponentCollection))
        Using writer As New System.IO.StreamWriter(SingleItemShelfFileName)
            xs.Serialize(writer, Me)
            writer.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Works like SaveSingleItems but writes the assembly shelf file. Since this is an instance
    ''' method, the constructor has already run and the path is set.
    ''' </summary>
    Public Sub SaveAssemblyItems()
        Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(ShelfComponentCollection))
        Using writer As New System.IO.StreamWriter(AssemblyShelfFileName)
            xs.Serialize(writer, Me)
            writer.Close()
        End Using
    End Sub
    Public Shared Function LoadSingleItems() As ShelfComponentCollection
        ' The backup is copied once the file has been read, replacing the previous backup, so the
        ' file as it stood before this session's saves is kept, and a file that cannot be read
        ' leaves the previous backup alone.
        Dim paths As New ShelfComponentCollection ' sets the file paths, still unset at a new start
        ' A missing file gives an empty collection and leaves any backup untouched.
        If System.IO.File.Exists(SingleItemShelfFileName) = False Then
            Return New ShelfComponentCollection
        End If
        Dim result As ShelfComponentCollection
        Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(ShelfComponentCollection))
        Using reader As New System.IO.StreamReader(SingleItemShelfFileName)
            ' Deserialize returns Object, which is cast to the collection type here. Malformed XML
            ' throws, and the exception goes up to the caller.
            result = xs.Deserialize(reader)
            reader.Close()
        End Using
        BackupSingleItemShelfFile()
        Dim I As Integer
        Dim Item As ShelfComponent
        ' Renumbers SeqNum from file order, so three stored items get 0, 1 and 2 whatever values
        ' they were saved with.
        For I = 0 To result.Count - 1
            Item = result(I)
            Item.SeqNum = I
        Next
        Return result
    End Function
    Public Shared Function LoadAssemblyItems() As ShelfComponentCollection
        ' No instance is built here. If nothing has been constructed yet, the path is Nothing,
        ' File.Exists returns False, and an empty collection comes back.
        If System.IO.File.Exists(AssemblyShelfFileName) = False Then
            Return New ShelfComponentCollection
        End If
        Dim result As ShelfComponentCollection
        Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(ShelfComponentCollection))
        Using reader As New System.IO.StreamReader(AssemblyShelfFileName)
            result = xs.Deserialize(reader)
            reader.Close()
        End Using
        ' The copy is taken only after a successful read, so a file that cannot be read never
        ' overwrites the last good backup.
        BackupAssemblyShelfFile()
        Dim I As Integer
        Dim Item As ShelfComponent
        For I = 0 To result.Count - 1
            Item = result(I)
            Item.SeqNum = I
        Next
        Return result
    End Function
    ''' <summary>
    ''' Copies with overwrite enabled, replacing the previous backup. A copy failure is shown in a
    ''' message box instead of being thrown, so loading carries on.
    ''' </summary>
    Public Shared Function BackupSingleItemShelfFile() As Boolean
        If System.IO.File.Exists(SingleItemShelfFileName) Then
            Try
                System.IO.File.Copy(SingleItemShelfFileName, SingleItemShelfFileBackupName, True)
            Catch ex As Exception
                MessageBox.Show("Error copying " & SingleItemShelfFileName & " to " & SingleItemShelfFileBackupName & "." & vbCrLf & ex.Message, "Shelf Backup Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Function
    Public Shared Function BackupAssemblyShelfFile() As Boolean
        If System.IO.File.Exists(AssemblyShelfFileName) Then
            Try
                System.IO.File.Copy(AssemblyShelfFileName, AssemblyShelfFileBackupName, True)
            Catch ex As Exception
                MessageBox.Show("Error copying " & AssemblyShelfFileName & " to " & AssemblyShelfFileBackupName & "." & vbCrLf & ex.Message, "Assembly Shelf Backup Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Function
    Public Sub New()
        ' Support.IsRemoteSession chooses between the per-user folder and the shared one for all
        ' four paths.
        If Global.ZalvoNia.Support.IsRemoteSession() Then
            SingleItemShelfFileName = System.IO.Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\Shelf.xml")
            SingleItemShelfFileBackupName = System.IO.Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\ShelfBack.xml")
            AssemblyShelfFileName = System.IO.Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\ShelfAssembly.xml")
            AssemblyShelfFileBackupName = System.IO.Path.Combine(Application.LocalUserAppDataPath, "ZalvoNia\ShelfAssemblyBack.xml")
        Else
            SingleItemShelfFileName = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\Shelf.xml")
            SingleItemShelfFileBackupName = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\ShelfBack.xml")
            AssemblyShelfFileName = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\ShelfAssembly.xml")
            AssemblyShelfFileBackupName = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ZalvoNia\ShelfAssemblyBack.xml")
        End If
    End Sub
End Class

''' <summary>
''' Adds TailNum and ID strings to ACComponent. Both are public read/write, so XmlSerializer saves
''' them along with each shelf item.
''' </summary>
<Serializable()>
Public Class ShelfComponent
    Inherits ACComponent
    Private _TailNum As String
    Public Property TailNum As String
        Get
            Return _TailNum
        End Get
        Set(ByVal value As String)
            _TailNum = value
        End Set
    End Property
    Private _ID As String
    Public Property ID As String
        Get
            Return _ID
        End Get
        Set(ByVal value As String)
            _ID = value
        End Set
    End Property
End Class
