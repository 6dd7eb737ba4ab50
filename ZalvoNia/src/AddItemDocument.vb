' Attaches a file to a component record through a dialog. The caller sets ComponentID and
' OriginalDocumentName, the user enters a description, and OK runs in order: validate the input,
' have GetAvailableDocSlot pick the first empty DocDesc/DocName column pair (1–5) of the
' Components row, then have AddDocument copy the file under a random name into a Documents folder
' next to the primary database and write the description and stored name into that pair.
' FindDocument and DeleteDocument locate a pair by description and blank it. Reading methods
' overwrite the DocDescN/DocNameN properties as a side effect.
Option Strict On
Option Explicit On

Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports System.String
Imports System.IO

Public Class AddItemDocument

    ''' <summary>
    ''' Appended to the directory of m_PrimaryDBPath. The leading backslash can double one already
    ''' there, which AddDocument collapses.
    ''' </summary>
    Const K_DOC_RELATIVE_PATH As String = "\Documents"

    ''' <summary>
    ''' Shared by FindDocument and GetAvailableDocSlot, so it holds whichever SELECT ran last.
    ''' </summary>
    Private m_sSQLCmd As String = ""
    ''' <summary>
    ''' Zero means no component is set, and btnOK refuses to attach in that case.
    ''' </summary>
    Private m_nComponentID As Integer       ' ID of component to add document to
    Private m_sDocDesc, m_sDocName As String
    ''' <summary>
    ''' The five numbered pairs cache the last row read. GetAvailableDocSlot stops at the first free
    ''' slot, so the pairs after it keep older values.
    ''' </summary>
    Private m_sDocDesc1, m_sDocName1 As String
    Private m_sDocDesc2, m_sDocName2 As String
    Private m_sDocDesc3, m_sDocName3 As String
    Private m_sDocDesc4, m_sDocName4 As String
    Private m_sDocDesc5, m_sDocName5 As String
    ''' <summary>
    ''' Shown in the location box on load and checked by btnOK. AddDocument copies from this path.
    ''' </summary>
    Private m_sOriginalDocumentName As String ' Document name or directory name to be stored

#Region "Form Initialization"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Properties"


    ''' <summary>
    ''' Goes into the WHERE clause of AddDocument's UPDATE.
    ''' </summary>
    Public Property ComponentID() As Integer
        Get
            Return m_nComponentID
        End Get
        Set(ByVal Value As Integer)
            m_nComponentID = Value
        End Set
    End Property
    ''' <summary>
    ''' Set by btnOK from the description box and written into the chosen slot by AddDocument.
    ''' </summary>
    Public Property DocDesc() As String
        Get
            Return m_sDocDesc
        End Get
        Set(ByVal Value As String)
            m_sDocDesc = Value
        End Set
    End Property

    Public Property DocName() As String
        Get
            Return m_sDocName
        End Get
        Set(ByVal Value As String)
            m_sDocName = Value
        End Set
    End Property

    Public Property DocName1() As String
        Get
            Return m_sDocName1
        End Get
        Set(ByVal Value As String)
            m_sDocName1 = Value
        End Set
    End Property

    Public Property DocName2() As String
        Get
            Return m_sDocName2
        End Get
        Set(ByVal Value As String)
            m_sDocName2 = Value
        End Set
    End Property

    Public Property DocName3() As String
        Get
            Return m_sDocName3
        End Get
        Set(ByVal Value As String)
            m_sDocName3 = Value
        End Set
    End Property

    Public Property DocName4() As String
        Get
            Return m_sDocName4
        End Get
        Set(ByVal Value As String)
            m_sDocName4 = Value
        End Set
    End Property

    Public Property DocName5() As String
        Get
            Return m_sDocName5
        End Get
        Set(ByVal Value As String)
            m_sDocName5 = Value
        End Set
    End Property

    Public Property DocDesc1() As String
        Get
            Return m_sDocDesc1
        End Get
        Set(ByVal Value As String)
            m_sDocDesc1 = Value
        End Set
    End Property

    Public Property DocDesc2() As String
        Get
            Return m_sDocDesc2
        End Get
        Set(ByVal Value As String)
            m_sDocDesc2 = Value
        End Set
    End Property

    Public Property DocDesc3() As String
        Get
            Return m_sDocDesc3
        End Get
        Set(ByVal Value As String)
            m_sDocDesc3 = Value
        End Set
    End Property

    Public Property DocDesc4() As String
        Get
            Return m_sDocDesc4
        End Get
        Set(ByVal Value As String)
            m_sDocDesc4 = Value
        End Set
    End Property

    Public Property DocDesc5() As String
        Get
            Return m_sDocDesc5
        End Get
        Set(ByVal Value As String)
            m_sDocDesc5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty means no file has been dropped yet, which blocks OK.
    ''' </summary>
    Public Property OriginalDocumentName() As String
        Get
            Return m_sOriginalDocumentName
        End Get
        Set(ByVal Value As String)
            m_sOriginalDocumentName = Value
        End Set
    End Property

#End Region

#Region "User Interaction"

    ''' <summary>
    ''' Returns Cancel to the code that showed the dialog, and nothing is written.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: description, file, component, free slot, then the copy and
    ''' update. Only a missing component closes the form, with Cancel. The other failures leave it
    ''' open for the user to correct, and OK is returned only after AddDocument succeeds.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim nSlot As Integer

        DocDesc = edDocumentDesc.Text
        DocName = edDocumentLocation.Text

        If IsNullOrEmpty(DocDesc) = True Then
            System.Windows.Forms.MessageBox.Show("Please enter a description for this document.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If IsNullOrEmpty(OriginalDocumentName) Then
            System.Windows.Forms.MessageBox.Show("Please drag and drop the document that you want to add.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Zero here means the item has no saved record yet to attach to.
        If ComponentID = 0 Then
            System.Windows.Forms.MessageBox.Show("No component ID specified - document not attached." & vbCrLf & "Please try attaching the document AFTER the item has been added.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        ' Zero means either all five pairs are occupied or no row exists. In the second case
        ' GetAvailableDocSlot has already shown its own message, so this notice follows it.
        nSlot = GetAvailableDocSlot(ComponentID)
        If nSlot = 0 Then
            System.Windows.Forms.MessageBox.Show("No space to store requested document, so document will not be stored.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' AddDocument reports its own errors, so this path just keeps the dialog open.
        If AddDocument(nSlot) = False Then
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

#Region "Form Load"

    ''' <summary>
    ''' Pre-fills the read-only path from the dropped file and puts the cursor in the description
    ''' box.
    ''' </summary>
    Private Sub AddItemDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BringToFront()
        edDocumentLocation.Text = OriginalDocumentName
        edDocumentDesc.Focus()
    End Sub

#End Region

#Region "Database Functions"

    ''' <summary>
    ''' Returns the slot 1–5 whose description equals sDesc ignoring case, or 0 if there is none.
    ''' The SQL filter finds a non-deleted row with some matching slot. The checks below then test
    ''' every slot without stopping, so the highest match wins: if slots 2 and 4 both read "Manual",
    ''' the result is 4. All ten DocDescN/DocNameN properties are refreshed.
    ''' </summary>
    Public Function FindDocument(ByVal nComponentID As Integer, ByVal sDesc As String) As Integer
        Dim cn As OleDbConnection
        Dim dataCmd As OleDbDataAdapter
        Dim dataset As DataSet
        Dim nRows As Integer
        Dim dataRow As DataRow
        Dim result As Integer = 0

        ' The integer ID is concatenated into the text. Only the description goes in as
        ' parameters.
        m_sSQLCmd = "select * from [Components] where ID=" & nComponentID & " and Deleted=False and (DocDesc1=? or DocDesc2=? or DocDesc3=? or DocDesc4=? or DocDesc5=?)"

        cn = New OleDbConnection(m_WorkConnStr)
        cn.Open()
        dataCmd = New OleDbDataAdapter(m_sSQLCmd, cn)
        ' OleDb binds parameters by position, so one value is added per ? in order and the names
        ' are only labels. A Nothing description is sent as an empty string.
        For nParam As Integer = 1 To 5
            dataCmd.SelectCommand.Parameters.AddWithValue("@DocDesc" & nParam, If(sDesc, ""))
        Next
        dataset = New DataSet
        dataCmd.Fill(dataset, "Components")
        cn.Close()

        nRows = dataset.Tables("Components").Rows.Count
        If nRows = 0 Then
            Return 0
        End If

        dataRow = dataset.Tables("Components").Rows(0)
        DocDesc1 = NullSafeString(dataRow("DocDesc1"), "")
        DocName1 = NullSafeString(dataRow("DocName1"), "")
        ' The third argument True makes the comparison case-insensitive. A later match overwrites
        ' result.
        If String.Compare(DocDesc1, sDesc, True) = 0 Then result = 1
        DocDesc2 = NullSafeString(dataRow("DocDesc2"), "")
        DocName2 = NullSafeString(dataRow("DocName2"), "")
        If String.Compare(DocDesc2, sDesc, True) = 0 Then result = 2
        DocDesc3 = NullSafeString(dataRow("DocDesc3"), "")
        DocName3 = NullSafeString(dataRow("DocName3"), "")
        If String.Compare(DocDesc3, sDesc, True) = 0 Then result = 3
        DocDesc4 = NullSafeString(dataRow("DocDesc4"), "")
        DocName4 = NullSafeString(dataRow("DocName4"), "")
        If String.Compare(DocDesc4, sDesc, True) = 0 Then result = 4
        DocDesc5 = NullSafeString(dataRow("DocDesc5"), "")
        DocName5 = NullSafeString(dataRow("DocName5"), "")
        If String.Compare(DocDesc5, sDesc, True) = 0 Then result = 5

        Return result
    End Function

    ''' <summary>
    ''' Blanks the slot found by description and returns True on success. A description that matches
    ''' no slot gives a message and False. Only the two columns are cleared, and the stored file in
    ''' the Documents folder is left in place.
    ''' </summary>
    Public Function DeleteDocument(ByVal nComponentID As Integer, ByVal sDocDesc As String) As Boolean
        Dim bResult As Boolean = True   ' Assume success
        Dim cn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim nDocNum As Integer
        Dim sCmd As String

        nDocNum = FindDocument(nComponentID, sDocDesc)
        If nDocNum = 0 Then
            System.Windows.Forms.MessageBox.Show("Unable to delete document: " & sDocDesc, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return (False)
        End If

        cn = New OleDbConnection(m_WorkConnStr)
        cn.Open()
        cmd = New OleDbCommand
        ' The slot from FindDocument is 1–5, which yields a real column name such as DocDesc3.
        ' Writing empty strings makes GetAvailableDocSlot treat the slot as free again.
        sCmd = "Update [Components] Set DocDesc" & nDocNum & "='', DocName" & nDocNum & "='' where ID=" & nComponentID

        Try
            With cmd
                .Connection = cn
                .CommandText = sCmd
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch e As Exception
            ' Any database error is shown and turned into False, and Finally closes the connection
            ' on both paths.
            bResult = False
            System.Windows.Forms.MessageBox.Show(e.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cn.Close()
        End Try

        Return bResult

    End Function

    ''' <summary>
    ''' Builds an eight-character name from digits and lowercase letters. Randomize reseeds from the
    ''' system timer on each call.
    ''' </summary>
    Private Function RandomFileName() As String
        Dim intRandom As Integer
        ' VB concatenation treats Nothing as an empty string, so the first append yields a single
        ' character.
        RandomFileName = Nothing
        Randomize()
        For Counter As Integer = 1 To 8
            ' Rnd() is below 1, so the product lies in [0, 36) before Int truncates it. Values under
            ' 10 become digits and the rest become letters counted from "a", e.g. 12 gives "c".
            intRandom = CInt(Int(Rnd() * 36))
            If intRandom < 10 Then
                RandomFileName = RandomFileName & CStr(intRandom)
            Else
                RandomFileName = RandomFileName & Chr(Asc("a") + (intRandom - 10))
            End If
        Next
    End Function

    ''' <summary>
    ''' Reads the row by ID and returns the first slot whose description and name are both empty
    ''' (NULL counts as empty), or 0. A slot with only a name or only a description counts as
    ''' occupied. Example: slot 1 filled and slot 2 blank gives 2, and only pairs 1–2 are refreshed.
    ''' </summary>
    Public Function GetAvailableDocSlot(ByVal nComponentID As Integer) As Integer
        Dim cn As OleDbConnection
        Dim dataCmd As OleDbDataAdapter
        Dim dataset As DataSet
        Dim cmd As OleDbCommand
        Dim nResultDocNum As Integer = 0
        Dim nRows As Integer
        Dim dataRow As DataRow

        ' Connection setup and open
        cmd = New OleDbCommand
        m_sSQLCmd = "Select * from [Components] where ID=" & nComponentID
        cn = New OleDbConnection(m_WorkConnStr)
        cn.Open()
        dataCmd = New OleDbDataAdapter(m_sSQLCmd, cn)
        dataset = New DataSet
        dataCmd.Fill(dataset, "Components")
        cn.Close()

        nRows = dataset.Tables("Components").Rows.Count
        ' A missing row shows this message and reports no slot.
        If nRows = 0 Then
            System.Windows.Forms.MessageBox.Show("No records found during search!")
            Return 0
        End If

        dataRow = dataset.Tables("Components").Rows(0)

        DocDesc1 = NullSafeString(dataRow("DocDesc1"), "")
        DocName1 = NullSafeString(dataRow("DocName1"), "")
        ' Both parts must be empty for the slot to count as free.
        If (IsNullOrEmpty(DocDesc1) And IsNullOrEmpty(DocName1)) Then
            nResultDocNum = 1
            GoTo GetOutOfHere
        End If

        DocDesc2 = NullSafeString(dataRow("DocDesc2"), "")
        DocName2 = NullSafeString(dataRow("DocName2"), "")
        If (IsNullOrEmpty(DocDesc2) And IsNullOrEmpty(DocName2)) Then
            nResultDocNum = 2
            GoTo GetOutOfHere
        End If

        DocDesc3 = NullSafeString(dataRow("DocDesc3"), "")
        DocName3 = NullSafeString(dataRow("DocName3"), "")
        If (IsNullOrEmpty(DocDesc3) And IsNullOrEmpty(DocName3)) Then
            nResultDocNum = 3
            GoTo GetOutOfHere
        End If

        DocDesc4 = NullSafeString(dataRow("DocDesc4"), "")
        DocName4 = NullSafeString(dataRow("DocName4"), "")
        If (IsNullOrEmpty(DocDesc4) And IsNullOrEmpty(DocName4)) Then
            nResultDocNum = 4
            GoTo GetOutOfHere
        End If

        DocDesc5 = NullSafeString(dataRow("DocDesc5"), "")
        DocName5 = NullSafeString(dataRow("DocName5"), "")
        If (IsNullOrEmpty(DocDesc5) And IsNullOrEmpty(DocName5)) Then
            nResultDocNum = 5
            GoTo GetOutOfHere
        End If

' Reached by a GoTo with the slot number, or by falling through with 0 when all five are taken.
GetOutOfHere:
        Return (nResultDocNum)
    End Function

    ''' <summary>
    ''' Steps run in order: make sure the folder exists, build the target name, reject directories,
    ''' copy, then update the row. The copy happens before the UPDATE, so a failed update leaves the
    ''' copied file behind. File.Copy sits outside any Try, so its exceptions leave the method
    ''' instead of returning False.
    ''' </summary>
    Public Function AddDocument(ByVal nAvailableDocSlot As Integer) As Boolean
        Dim bResult As Boolean = True   ' Assume success
        ' When the database sits in a drive root, GetDirectoryName ends in "\", so the
        ' concatenation gives "\\Documents". The Replace below reduces it to one separator.
        Dim strDirectory As String = IO.Path.GetDirectoryName(m_PrimaryDBPath) & K_DOC_RELATIVE_PATH
        ' In the event that there are any extra "\" in the path, remove them
        strDirectory = strDirectory.Replace("\\", "\")
        Dim strFileExt As String
        Dim sSavedFileName As String
        Dim sCmd As String

        ' Check if the folder that we will place the files in exists
        If My.Computer.FileSystem.DirectoryExists(strDirectory) = False Then
            Try
                My.Computer.FileSystem.CreateDirectory(strDirectory)
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show("Error creating folder: " & strDirectory & vbCrLf & ex.Message, "Could not create document storage folder!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return (False)
            End Try
        End If

        ' Figure out the file extension from the originally selected file
        strFileExt = IO.Path.GetExtension(OriginalDocumentName)

        sSavedFileName = strDirectory & "\" & RandomFileName()
        ' In the event that there are any extra "\" in the path, remove them
        sSavedFileName = sSavedFileName.Replace("\\", "\")
        ' GetExtension returns "" when there is no extension and includes the dot otherwise. For a
        ' source ending in ".pdf", the stored name becomes eight random characters plus ".pdf".
        If strFileExt.Contains(".") Then
            ' This is a winner - there is a file extension
            sSavedFileName = sSavedFileName & strFileExt
        End If

        ' Make sure that the file that we want to store is not a directory
        Dim myFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(OriginalDocumentName)
        ' Masks the attribute flags to test only the Directory bit.
        If ((myFileInfo.Attributes And System.IO.FileAttributes.Directory) = System.IO.FileAttributes.Directory) Then
            System.Windows.Forms.MessageBox.Show("Unable to store directory: " & OriginalDocumentName, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return (False)
        End If

        ' Copy the file here
        File.Copy(OriginalDocumentName, sSavedFileName, True)
        ' Only the bare file name is stored, so the folder is always found from the database
        ' location.
        sSavedFileName = IO.Path.GetFileName(sSavedFileName)

        Dim cn As OleDbConnection = New OleDbConnection(m_WorkConnStr)
        cn.Open()
        Dim cmd As OleDbCommand = New OleDbCommand
        ' The slot number is concatenated into the column names. The two ? placeholders are bound
        ' in order to the two parameters added below.
        sCmd = "Update [Components] set DocDesc" & nAvailableDocSlot & "=?, DocName" & nAvailableDocSlot & "=? where ID=" & ComponentID

        Try
            With cmd
                .Connection = cn
                .CommandText = sCmd
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@DocDesc", If(DocDesc, ""))
                .Parameters.AddWithValue("@DocName", If(sSavedFileName, ""))
                .ExecuteNonQuery()
            End With
        Catch e As Exception
            bResult = False
            System.Windows.Forms.MessageBox.Show("Error adding document." & vbCrLf & e.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cn.Close()
        End Try

        Return bResult

    End Function

#End Region

End Class
