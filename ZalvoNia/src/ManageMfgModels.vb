' A Windows form that lists aircraft manufacturers and models, each split into four kinds
' (airframe, engine, prop and APU), with one tab and list view per kind. Data comes over OLE DB
' from the MfgItems and ModelItems tables. The class is also its own row record: each Load
' function builds fresh instances of it, sets the ID and the one name that matches its kind, and
' appends them to the ArrayList fields. Each Refresh*ListView method then turns those records into
' ListViewItems that carry the ID in Tag. The two Refresh*View methods run this clear, reload and
' repopulate cycle when the form opens and after the add and delete handlers. When the form
' closes, it asks ZalvoNia to reload its combos.
Imports System.Data.OleDb

Public Class ManageMfgModels

    ''' <summary>
    ''' Holds the query text of the most recent Load call. Each Load function overwrites it before
    ''' using it, so no query carries over from one call to the next.
    ''' </summary>
    Private m_sSQLCmd As String = ""
    ''' <summary>
    ''' Each of these four manufacturer lists holds ManageMfgModels records filled by its Load
    ''' function. Each record sets only ID and the name of its own kind, so its other name fields
    ''' stay "".
    ''' </summary>
    Private m_aMfgAirframeArray As New ArrayList
    Private m_aMfgEngineArray As New ArrayList
    Private m_aMfgPropArray As New ArrayList
    Private m_aMfgAPUArray As New ArrayList
    ''' <summary>
    ''' These are the model counterparts of the manufacturer lists, filled the same way from
    ''' ModelItems.
    ''' </summary>
    Private m_aModelAirframeArray As New ArrayList
    Private m_aModelEngineArray As New ArrayList
    Private m_aModelPropArray As New ArrayList
    Private m_aModelAPUArray As New ArrayList

    ''' <summary>
    ''' When an instance is used as a row record, this holds the table's ID column.
    ''' Util.NullSafeInteger is given -1 as the fallback for that column.
    ''' </summary>
    Private m_nID As Integer
    ''' <summary>
    ''' All name fields start as "" so that a record of one kind reports empty names for the other
    ''' kinds. The Refresh*ListView methods skip empty names, and LoadModelEngineList,
    ''' LoadModelPropList and LoadModelAPUList test that starting value.
    ''' </summary>
    Private m_sMfgAirframeName As String = ""
    Private m_sMfgEngineName As String = ""
    Private m_sMfgPropName As String = ""
    Private m_sMfgAPUName As String = ""
    Private m_sModelAirframeName As String = ""
    Private m_sModelEngineName As String = ""
    Private m_sModelPropName As String = ""
    Private m_sModelAPUName As String = ""

    Public Property ID() As Integer
        Get
            Return m_nID
        End Get
        Set(ByVal value As Integer)
            m_nID = value
        End Set
    End Property

    ''' <summary>
    ''' The eight name properties are plain accessors; each Load function sets exactly one of them
    ''' on every record it builds.
    ''' </summary>
    Public Property MfgAirframeName() As String
        Get
            Return m_sMfgAirframeName
        End Get
        Set(ByVal value As String)
            m_sMfgAirframeName = value
        End Set
    End Property

    Public Property MfgEngineName() As String
        Get
            Return m_sMfgEngineName
        End Get
        Set(ByVal value As String)
            m_sMfgEngineName = value
        End Set
    End Property

    Public Property MfgPropName() As String
        Get
            Return m_sMfgPropName
        End Get
        Set(ByVal value As String)
            m_sMfgPropName = value
        End Set
    End Property

    Public Property MfgAPUName() As String
        Get
            Return m_sMfgAPUName
        End Get
        Set(ByVal value As String)
            m_sMfgAPUName = value
        End Set
    End Property

    Public Property ModelAirframeName() As String
        Get
            Return m_sModelAirframeName
        End Get
        Set(ByVal value As String)
            m_sModelAirframeName = value
        End Set
    End Property

    Public Property ModelEngineName() As String
        Get
            Return m_sModelEngineName
        End Get
        Set(ByVal value As String)
            m_sModelEngineName = value
        End Set
    End Property

    Public Property ModelPropName() As String
        Get
            Return m_sModelPropName
        End Get
        Set(ByVal value As String)
            m_sModelPropName = value
        End Set
    End Property

    Public Property ModelAPUName() As String
        Get
            Return m_sModelAPUName
        End Get
        Set(ByVal value As String)
            m_sModelAPUName = value
        End Set
    End Property

    ''' <summary>
    ''' The order matters: arrays are cleared before loading because the Load functions append to
    ''' the list they are given rather than replace it, so without Clear each refresh would
    ''' duplicate every entry. List views are cleared because the Refresh*ListView methods only add
    ''' items.
    ''' </summary>
    Private Sub RefreshManufacturerView()

        MfgAirframeListView.Items.Clear()
        MfgEngineListView.Items.Clear()
        MfgPropListView.Items.Clear()
        MfgAPUListView.Items.Clear()

        m_aMfgAirframeArray.Clear()
        m_aMfgEngineArray.Clear()
        m_aMfgPropArray.Clear()
        m_aMfgAPUArray.Clear()

        ' The Boolean results are ignored. On an empty result a Load function returns False and
        ' adds nothing, so that list view simply ends up empty.
        LoadMfgAirframeList(m_aMfgAirframeArray)
        LoadMfgEngineList(m_aMfgEngineArray)
        LoadMfgPropList(m_aMfgPropArray)
        LoadMfgAPUList(m_aMfgAPUArray)

        RefreshMfgAirframeListView()
        RefreshMfgEngineListView()
        RefreshMfgPropListView()
        RefreshMfgAPUListView()
    End Sub

    ''' <summary>
    ''' Runs the same clear, load and repopulate cycle as RefreshManufacturerView, for the four
    ''' model lists read from ModelItems.
    ''' </summary>
    Private Sub RefreshModelView()
        ModelAirframeListView.Items.Clear()
        ModelEngineListView.Items.Clear()
        ModelPropListView.Items.Clear()
        ModelAPUListView.Items.Clear()

        m_aModelAirframeArray.Clear()
        m_aModelEngineArray.Clear()
        m_aModelPropArray.Clear()
        m_aModelAPUArray.Clear()

        LoadModelAirframeList(m_aModelAirframeArray)
        LoadModelEngineList(m_aModelEngineArray)
        LoadModelPropList(m_aModelPropArray)
        LoadModelAPUList(m_aModelAPUArray)

        RefreshModelAirframeListView()
        RefreshModelEngineListView()
        RefreshModelPropListView()
        RefreshModelAPUListView()
    End Sub

    ''' <summary>
    ''' Runs on every close, whether or not anything was added or deleted.
    ''' </summary>
    Private Sub ManageMfgModels_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'update the dropdowns on the mission info screen
        ZalvoNia.LoadAirframeMfgCombo()
        ZalvoNia.LoadAirframeModelCombo()
    End Sub

    ''' <summary>
    ''' Fills both tab sets once when the form opens; after that, only the add and delete handlers
    ''' refresh them.
    ''' </summary>
    Private Sub ManageMfgModels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshManufacturerView()
        RefreshModelView()
    End Sub

    ''' <summary>
    ''' Walks the array in the order the query sorted it (ascending by name) and adds one item per
    ''' record, with the name as its text. Records whose name is null or empty are skipped, so they
    ''' never appear even if they reach the array.
    ''' </summary>
    Private Sub RefreshMfgAirframeListView()
        Dim info As New ManageMfgModels()
        Dim viewitem As New ManageMfgModels()
        Dim lvi As ListViewItem

        For Each info In m_aMfgAirframeArray
            If Not String.IsNullOrEmpty(info.MfgAirframeName) Then
                lvi = MfgAirframeListView.Items.Add(info.MfgAirframeName)

                'Store each company ID in the tag
                lvi.Tag = info.ID

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern as the airframe list, using MfgEngineName and the engine list view.
    ''' </summary>
    Private Sub RefreshMfgEngineListView()
        Dim info As New ManageMfgModels()
        Dim viewitem As New ManageMfgModels()
        Dim lvi As ListViewItem

        For Each info In m_aMfgEngineArray
            If Not String.IsNullOrEmpty(info.MfgEngineName) Then
                lvi = MfgEngineListView.Items.Add(info.MfgEngineName)

                'Store each company ID in the tag
                lvi.Tag = info.ID

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern, using MfgPropName and the prop list view.
    ''' </summary>
    Private Sub RefreshMfgPropListView()
        Dim info As New ManageMfgModels()
        Dim viewitem As New ManageMfgModels()
        Dim lvi As ListViewItem

        For Each info In m_aMfgPropArray
            If Not String.IsNullOrEmpty(info.MfgPropName) Then
                lvi = MfgPropListView.Items.Add(info.MfgPropName)

                'Store each company ID in the tag
                lvi.Tag = info.ID

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern, using MfgAPUName and the APU list view.
    ''' </summary>
    Private Sub RefreshMfgAPUListView()
        Dim info As New ManageMfgModels()
        Dim viewitem As New ManageMfgModels()
        Dim lvi As ListViewItem

        For Each info In m_aMfgAPUArray
            If Not String.IsNullOrEmpty(info.MfgAPUName) Then
                lvi = MfgAPUListView.Items.Add(info.MfgAPUName)

                'Store each company ID in the tag
                lvi.Tag = info.ID

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern for models, with the ModelItems ID in Tag. The delete handler, however,
    ''' identifies items by their text, not by this Tag.
    ''' </summary>
    Private Sub RefreshModelAirframeListView()
        Dim info As New ManageMfgModels()
        Dim viewitem As New ManageMfgModels()
        Dim lvi As ListViewItem

        For Each info In m_aModelAirframeArray
            If Not String.IsNullOrEmpty(info.ModelAirframeName) Then
                lvi = ModelAirframeListView.Items.Add(info.ModelAirframeName)

                'Store each model ID in the tag
                lvi.Tag = info.ID

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern, using ModelEngineName and the model engine list view.
    ''' </summary>
    Private Sub RefreshModelEngineListView()
        Dim info As New ManageMfgModels()
        Dim viewitem As New ManageMfgModels()
        Dim lvi As ListViewItem

        For Each info In m_aModelEngineArray
            If Not String.IsNullOrEmpty(info.ModelEngineName) Then
                lvi = ModelEngineListView.Items.Add(info.ModelEngineName)

                'Store each model ID in the tag
                lvi.Tag = info.ID

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern, using ModelPropName and the model prop list view.
    ''' </summary>
    Private Sub RefreshModelPropListView()
        Dim info As New ManageMfgModels()
        Dim viewitem As New ManageMfgModels()
        Dim lvi As ListViewItem

        For Each info In m_aModelPropArray
            If Not String.IsNullOrEmpty(info.ModelPropName) Then
                lvi = ModelPropListView.Items.Add(info.ModelPropName)

                'Store each model ID in the tag
                lvi.Tag = info.ID

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern, using ModelAPUName and the model APU list view.
    ''' </summary>
    Private Sub RefreshModelAPUListView()
        Dim info As New ManageMfgModels()
        Dim viewitem As New ManageMfgModels()
        Dim lvi As ListViewItem

        For Each info In m_aModelAPUArray
            If Not String.IsNullOrEmpty(info.ModelAPUName) Then
                lvi = ModelAPUListView.Items.Add(info.ModelAPUName)

                'Store each model ID in the tag
                lvi.Tag = info.ID

            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the name and ID of every MfgItems row with a non-empty airframe name into a
    ''' disconnected DataSet, then closes the connection. Next it appends one record per row to the
    ''' caller's list without clearing it. Returns False when no rows come back and True otherwise.
    ''' </summary>
    Public Function LoadMfgAirframeList(ByRef manufacturerArray As ArrayList) As Boolean
        LoadMfgAirframeList = False

        ' The empty "" piece adds nothing, so the text runs "... <> '' Order by MfgAirframeName
        ' ASC". Under SQL NULL rules, a NULL name also fails the <> '' test, so both empty and
        ' NULL names are filtered out here.
        m_sSQLCmd = "select MfgAirframeName, ID from MfgItems where MfgAirframeName <> ''" & _
                    "" & " Order by MfgAirframeName ASC"

        'Get connection
        Dim oleConn As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        ' There is no Try block, so an error from Open or Fill propagates out of this function to
        ' the event handler that started the refresh.
        oleConn.Open()

        'Create DataAdapter
        Dim ds As DataSet
        Dim dtr As DataRow
        Dim query As String = m_sSQLCmd
        Dim SQLDA As New OleDbDataAdapter(m_sSQLCmd, oleConn)

        'Create the DataSet and fill the MfgItems table
        ds = New DataSet
        ' Fill creates a DataTable named "MfgItems" inside the DataSet. The later lookups by that
        ' same name depend on this exact string.
        SQLDA.Fill(ds, "MfgItems")
        ' The connection is closed right after Fill because the rows are now held in the DataSet
        ' and read from memory.
        oleConn.Close()
        oleConn.Dispose()
        oleConn = Nothing

        'If no results were returned, exit the procedure
        Dim nRows As Integer
        nRows = ds.Tables("MfgItems").Rows.Count
        ' With zero rows, the function returns its initial False and leaves the caller's list
        ' untouched.
        If nRows = 0 Then
            Exit Function
        End If

        LoadMfgAirframeList = True
        dtr = ds.Tables("MfgItems").Rows(0)

        'Add each item to the arraylist
        For Each dtr In ds.Tables("MfgItems").Rows
            Dim manufacturer As New ManageMfgModels()
            ' Each row becomes a new record with only this name and the ID set. For example, a row
            ' ("A", 7) becomes a record with MfgAirframeName "A" and ID 7, while its engine, prop
            ' and APU names stay "".
            manufacturer.MfgAirframeName = Util.NullSafeString(dtr("MfgAirframeName"), "")
            manufacturer.ID = Util.NullSafeInteger(dtr("ID"), -1)

            'Add the manufacturer to the arraylist
            manufacturerArray.Add(manufacturer)
        Next

        ds.Dispose()
        ds = Nothing
    End Function

    ''' <summary>
    ''' Same flow as LoadMfgAirframeList, but it filters, sorts and copies on MfgEngineName.
    ''' </summary>
    Public Function LoadMfgEngineList(ByRef manufacturerArray As ArrayList) As Boolean
        LoadMfgEngineList = False

        m_sSQLCmd = "select MfgEngineName, ID from MfgItems where MfgEngineName <> ''" & _
                    "" & " Order by MfgEngineName ASC"

        'Get connection
        Dim oleConn As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        oleConn.Open()

        'Create DataAdapter
        Dim ds As DataSet
        Dim dtr As DataRow
        Dim query As String = m_sSQLCmd
        Dim SQLDA As New OleDbDataAdapter(m_sSQLCmd, oleConn)

        'Create the DataSet and fill the MfgItems table
        ds = New DataSet
        SQLDA.Fill(ds, "MfgItems")
        oleConn.Close()
        oleConn.Dispose()
        oleConn = Nothing

        'If no results were returned, exit the procedure
        Dim nRows As Integer
        nRows = ds.Tables("MfgItems").Rows.Count
        If nRows = 0 Then
            Exit Function
        End If

        LoadMfgEngineList = True
        dtr = ds.Tables("MfgItems").Rows(0)

        'Add each item to the arraylist
        For Each dtr In ds.Tables("MfgItems").Rows
            Dim manufacturer As New ManageMfgModels()
            ' ID is set before the name here; the order has no effect because each setter touches
            ' only its own field.
            manufacturer.ID = Util.NullSafeInteger(dtr("ID"), -1)
            manufacturer.MfgEngineName = Util.NullSafeString(dtr("MfgEngineName"), "")

            'Add the manufacturer to the arraylist
            manufacturerArray.Add(manufacturer)
        Next

        ds.Dispose()
        ds = Nothing
    End Function

    ''' <summary>
    ''' Same flow as LoadMfgAirframeList, keyed on MfgPropName.
    ''' </summary>
    Public Function LoadMfgPropList(ByRef manufacturerArray As ArrayList) As Boolean
        LoadMfgPropList = False

        m_sSQLCmd = "select MfgPropName, ID from MfgItems where MfgPropName <> ''" & _
                    "" & " Order by MfgPropName ASC"

        'Get connection
        Dim oleConn As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        oleConn.Open()

        'Create DataAdapter
        Dim ds As DataSet
        Dim dtr As DataRow
        Dim query As String = m_sSQLCmd
        Dim SQLDA As New OleDbDataAdapter(m_sSQLCmd, oleConn)

        'Create the DataSet and fill the MfgItems table
        ds = New DataSet
        SQLDA.Fill(ds, "MfgItems")
        oleConn.Close()
        oleConn.Dispose()
        oleConn = Nothing

        'If no results were returned, exit the procedure
        Dim nRows As Integer
        nRows = ds.Tables("MfgItems").Rows.Count
        If nRows = 0 Then
            Exit Function
        End If

        LoadMfgPropList = True
        dtr = ds.Tables("MfgItems").Rows(0)

        'Add each item to the arraylist
        For Each dtr In ds.Tables("MfgItems").Rows
            Dim manufacturer As New ManageMfgModels()
            manufacturer.ID = Util.NullSafeInteger(dtr("ID"), -1)
            manufacturer.MfgPropName = Util.NullSafeString(dtr("MfgPropName"), "")

            'Add the manufacturer to the arraylist
            manufacturerArray.Add(manufacturer)
        Next

        ds.Dispose()
        ds = Nothing
    End Function

    ''' <summary>
    ''' Same flow as LoadMfgAirframeList, keyed on MfgAPUName.
    ''' </summary>
    Public Function LoadMfgAPUList(ByRef manufacturerArray As ArrayList) As Boolean
        LoadMfgAPUList = False

        m_sSQLCmd = "select MfgAPUName, ID from MfgItems where MfgAPUName <> ''" & _
                    "" & " Order by MfgAPUName ASC"

        'Get connection
        Dim oleConn As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        oleConn.Open()

        'Create DataAdapter
        Dim ds As DataSet
        Dim dtr As DataRow
        Dim query As String = m_sSQLCmd
        Dim SQLDA As New OleDbDataAdapter(m_sSQLCmd, oleConn)

        'Create the DataSet and fill the MfgItems table
        ds = New DataSet
        SQLDA.Fill(ds, "MfgItems")
        oleConn.Close()
        oleConn.Dispose()
        oleConn = Nothing

        'If no results were returned, exit the procedure
        Dim nRows As Integer
        nRows = ds.Tables("MfgItems").Rows.Count
        If nRows = 0 Then
            Exit Function
        End If

        LoadMfgAPUList = True
        dtr = ds.Tables("MfgItems").Rows(0)

        'Add each item to the arraylist
        For Each dtr In ds.Tables("MfgItems").Rows
            Dim manufacturer As New ManageMfgModels()
            manufacturer.ID = Util.NullSafeInteger(dtr("ID"), -1)
            manufacturer.MfgAPUName = Util.NullSafeString(dtr("MfgAPUName"), "")

            'Add the manufacturer to the arraylist
            manufacturerArray.Add(manufacturer)
        Next

        ds.Dispose()
        ds = Nothing
    End Function

    ''' <summary>
    ''' Same flow as the manufacturer loaders but reads ModelItems. It selects every column with *,
    ''' yet only ID and ModelAirframeName are copied into each record.
    ''' </summary>
    Public Function LoadModelAirframeList(ByRef modelArray As ArrayList) As Boolean
        LoadModelAirframeList = False

        m_sSQLCmd = "select * from ModelItems where ModelAirframeName <> ''" & _
                    "" & " Order by ModelAirframeName ASC"

        'Get connection
        Dim oleConn As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        oleConn.Open()

        'Create DataAdapter
        Dim ds As DataSet
        Dim dtr As DataRow
        Dim query As String = m_sSQLCmd
        Dim SQLDA As New OleDbDataAdapter(m_sSQLCmd, oleConn)

        'Create the DataSet and fill the ModelItems table
        ds = New DataSet
        ' The DataSet table name here is "ModelItems", and the row count and loop below look it up
        ' by that name.
        SQLDA.Fill(ds, "ModelItems")
        oleConn.Close()
        oleConn.Dispose()
        oleConn = Nothing

        'If no results were returned, exit the procedure
        Dim nRows As Integer
        nRows = ds.Tables("ModelItems").Rows.Count
        If nRows = 0 Then
            Exit Function
        End If

        LoadModelAirframeList = True
        dtr = ds.Tables("ModelItems").Rows(0)

        'Add each item to the arraylist
        For Each dtr In ds.Tables("ModelItems").Rows
            Dim model As New ManageMfgModels()
            model.ID = Util.NullSafeInteger(dtr("ID"), -1)
            model.ModelAirframeName = Util.NullSafeString(dtr("ModelAirframeName"), "")

            'Add the model to the arraylist
            modelArray.Add(model)
        Next

        'Release resources
        ds.Dispose()
        ds = Nothing
    End Function

    ''' <summary>
    ''' Same flow as LoadModelAirframeList, selecting only ModelEngineName and ID.
    ''' </summary>
    Public Function LoadModelEngineList(ByRef modelArray As ArrayList) As Boolean
        LoadModelEngineList = False

        m_sSQLCmd = "select ModelEngineName, ID from ModelItems where ModelEngineName <> ''" & _
                    "" & " Order by ModelEngineName ASC"

        'Get connection
        Dim oleConn As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        oleConn.Open()

        'Create DataAdapter
        Dim ds As DataSet
        Dim dtr As DataRow
        Dim query As String = m_sSQLCmd
        Dim SQLDA As New OleDbDataAdapter(m_sSQLCmd, oleConn)

        'Create the DataSet and fill the ModelItems table
        ds = New DataSet
        SQLDA.Fill(ds, "ModelItems")
        oleConn.Close()
        oleConn.Dispose()
        oleConn = Nothing

        'If no results were returned, exit the procedure
        Dim nRows As Integer
        nRows = ds.Tables("ModelItems").Rows.Count
        If nRows = 0 Then
            Exit Function
        End If

        LoadModelEngineList = True
        dtr = ds.Tables("ModelItems").Rows(0)

        'Add each item to the arraylist
        For Each dtr In ds.Tables("ModelItems").Rows
            Dim model As New ManageMfgModels()
            ' This tests the freshly created record, whose name field starts as "". The test is
            ' therefore true for every row, and each row is copied and added.
            If model.ModelEngineName = "" Then
                model.ID = Util.NullSafeInteger(dtr("ID"), -1)
                model.ModelEngineName = Util.NullSafeString(dtr("ModelEngineName"), "")

                'Add the model to the arraylist
                modelArray.Add(model)
            End If
        Next

        'Release resources
        ds.Dispose()
        ds = Nothing
    End Function

    ''' <summary>
    ''' Same flow as LoadModelEngineList, keyed on ModelPropName. The extra space before Order does
    ''' not change the query.
    ''' </summary>
    Public Function LoadModelPropList(ByRef modelArray As ArrayList) As Boolean
        LoadModelPropList = False

        m_sSQLCmd = "select ModelPropName, ID from ModelItems where ModelPropName <> '' " & _
                    "" & " Order by ModelPropName ASC"

        'Get connection
        Dim oleConn As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        oleConn.Open()

        'Create DataAdapter
        Dim ds As DataSet
        Dim dtr As DataRow
        Dim query As String = m_sSQLCmd
        Dim SQLDA As New OleDbDataAdapter(m_sSQLCmd, oleConn)

        'Create the DataSet and fill the ModelItems table
        ds = New DataSet
        SQLDA.Fill(ds, "ModelItems")
        oleConn.Close()
        oleConn.Dispose()
        oleConn = Nothing

        'If no results were returned, exit the procedure
        Dim nRows As Integer
        nRows = ds.Tables("ModelItems").Rows.Count
        If nRows = 0 Then
            Exit Function
        End If

        LoadModelPropList = True
        dtr = ds.Tables("ModelItems").Rows(0)

        'Add each item to the arraylist
        For Each dtr In ds.Tables("ModelItems").Rows
            Dim model As New ManageMfgModels()
            ' As in LoadModelEngineList, this tests a new record's initial "", so every row
            ' passes.
            If model.ModelPropName = "" Then
                model.ID = Util.NullSafeInteger(dtr("ID"), -1)
                model.ModelPropName = Util.NullSafeString(dtr("ModelPropName"), "")

                'Add the model to the arraylist
                modelArray.Add(model)
            End If
        Next

        'Release resources
        ds.Dispose()
        ds = Nothing
    End Function

    ''' <summary>
    ''' Same flow as LoadModelEngineList, keyed on ModelAPUName.
    ''' </summary>
    Public Function LoadModelAPUList(ByRef modelArray As ArrayList) As Boolean
        LoadModelAPUList = False

        m_sSQLCmd = "select ModelAPUName, ID from ModelItems where ModelAPUName <> ''" & _
                    "" & " Order by ModelAPUName ASC"

        'Get connection
        Dim oleConn As New OleDbConnection(ZalvoNia.m_SettingsConnString)
        oleConn.Open()

        'Create DataAdapter
        Dim ds As DataSet
        Dim dtr As DataRow
        Dim query As String = m_sSQLCmd
        Dim SQLDA As New OleDbDataAdapter(m_sSQLCmd, oleConn)

        'Create the DataSet and fill the ModelItems table
        ds = New DataSet
        SQLDA.Fill(ds, "ModelItems")
        oleConn.Close()
        oleConn.Dispose()
        oleConn = Nothing

        'If no results were returned, exit the procedure
        Dim nRows As Integer
        nRows = ds.Tables("ModelItems").Rows.Count
        If nRows = 0 Then
            Exit Function
        End If

        LoadModelAPUList = True
        dtr = ds.Tables("ModelItems").Rows(0)

        'Add each item to the arraylist
        For Each dtr In ds.Tables("ModelItems").Rows
            Dim model As New ManageMfgModels()
            ' This check is also on a new record's starting value, so every returned row is added.
            If model.ModelAPUName = "" Then
                model.ID = Util.NullSafeInteger(dtr("ID"), -1)
                model.ModelAPUName = Util.NullSafeString(dtr("ModelAPUName"), "")

                'Add the model to the arraylist
                modelArray.Add(model)
            End If
        Next

        'Release resources
        ds.Dispose()
        ds = Nothing
    End Function

    ''' <summary>
    ''' Selects every item in the list view of whichever manufacturer tab is active. Tabs are
    ''' matched by reference with Equals, and at most one of the four tests can be true. On an empty
    ''' list, the loop runs from 0 To -1 and does nothing.
    ''' </summary>
    Private Sub btnMfgSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMfgSelectAll.Click
        Dim tpage As TabPage
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        Dim w As Integer

        tpage = MfgTabCtl.SelectedTab

        If tpage.Equals(MfgAirframeTabPage) Then
            For x = 0 To MfgAirframeListView.Items.Count - 1
                MfgAirframeListView.Items(x).Selected = True
            Next x
        End If

        If tpage.Equals(MfgEngineTabPage) Then
            For y = 0 To MfgEngineListView.Items.Count - 1
                MfgEngineListView.Items(y).Selected = True
            Next y
        End If

        If tpage.Equals(MfgPropTabPage) Then
            For z = 0 To MfgPropListView.Items.Count - 1
                MfgPropListView.Items(z).Selected = True
            Next z
        End If

        If tpage.Equals(MfgAPUTabPage) Then
            For w = 0 To MfgAPUListView.Items.Count - 1
                MfgAPUListView.Items(w).Selected = True
            Next w
        End If
    End Sub

    ''' <summary>
    ''' Mirror of btnMfgSelectAll_Click: it deselects every item in the active manufacturer tab's
    ''' list view.
    ''' </summary>
    Private Sub btnMfgClearSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMfgClearSelection.Click
        Dim tpage As TabPage
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        Dim w As Integer

        tpage = MfgTabCtl.SelectedTab

        If tpage.Equals(MfgAirframeTabPage) Then
            For x = 0 To MfgAirframeListView.Items.Count - 1
                MfgAirframeListView.Items(x).Selected = False
            Next x
        End If

        If tpage.Equals(MfgEngineTabPage) Then
            For y = 0 To MfgEngineListView.Items.Count - 1
                MfgEngineListView.Items(y).Selected = False
            Next y
        End If

        If tpage.Equals(MfgPropTabPage) Then
            For z = 0 To MfgPropListView.Items.Count - 1
                MfgPropListView.Items(z).Selected = False
            Next z
        End If

        If tpage.Equals(MfgAPUTabPage) Then
            For w = 0 To MfgAPUListView.Items.Count - 1
                MfgAPUListView.Items(w).Selected = False
            Next w
        End If
    End Sub

    ''' <summary>
    ''' Same as the manufacturer select-all, applied to ModelTabCtl and the four model list views.
    ''' </summary>
    Private Sub btnModelSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModelSelectAll.Click
        Dim tpage As TabPage
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        Dim w As Integer

        tpage = ModelTabCtl.SelectedTab

        If tpage.Equals(ModelAirframeTabPage) Then
            For x = 0 To ModelAirframeListView.Items.Count - 1
                ModelAirframeListView.Items(x).Selected = True
            Next x
        End If

        If tpage.Equals(ModelEngineTabPage) Then
            For y = 0 To ModelEngineListView.Items.Count - 1
                ModelEngineListView.Items(y).Selected = True
            Next y
        End If

        If tpage.Equals(ModelPropTabPage) Then
            For z = 0 To ModelPropListView.Items.Count - 1
                ModelPropListView.Items(z).Selected = True
            Next z
        End If

        If tpage.Equals(ModelAPUTabPage) Then
            For w = 0 To ModelAPUListView.Items.Count - 1
                ModelAPUListView.Items(w).Selected = True
            Next w
        End If
    End Sub

    ''' <summary>
    ''' Deselects every item in the list view of the active model tab.
    ''' </summary>
    Private Sub btnModelClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModelClear.Click
        Dim tpage As TabPage
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        Dim w As Integer

        tpage = ModelTabCtl.SelectedTab

        If tpage.Equals(ModelAirframeTabPage) Then
            For x = 0 To ModelAirframeListView.Items.Count - 1
                ModelAirframeListView.Items(x).Selected = False
            Next x
        End If

        If tpage.Equals(ModelEngineTabPage) Then
            For y = 0 To ModelEngineListView.Items.Count - 1
                ModelEngineListView.Items(y).Selected = False
            Next y
        End If

        If tpage.Equals(ModelPropTabPage) Then
            For z = 0 To ModelPropListView.Items.Count - 1
                ModelPropListView.Items(z).Selected = False
            Next z
        End If

        If tpage.Equals(ModelAPUTabPage) Then
            For w = 0 To ModelAPUListView.Items.Count - 1
                ModelAPUListView.Items(w).Selected = False
            Next w
        End If
    End Sub

    ''' <summary>
    ''' Passes the active tab to AddManufacturer, with a comment in the code noting it is the
    ''' selected page for that dialog. The manufacturer lists are reloaded only when the dialog
    ''' returns OK, and the dialog is disposed on either outcome.
    ''' </summary>
    Private Sub btnMfgAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMfgAddNew.Click
        Dim dlg As AddManufacturer = New AddManufacturer
        Dim tpage As TabPage

        tpage = MfgTabCtl.SelectedTab

        'Set the selected page for the dlg
        dlg.SelectedTabPage = tpage

        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            RefreshManufacturerView()
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow for models: AddModel receives the active model tab, and RefreshModelView runs only
    ''' on OK.
    ''' </summary>
    Private Sub btnModelAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModelAdd.Click
        Dim dlg As AddModel = New AddModel
        Dim tpage As TabPage

        tpage = ModelTabCtl.SelectedTab

        'Set the selected page for the dlg
        dlg.SelectedTabPage = tpage

        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            RefreshModelView()
        End If
    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, this collects the selected items of the active manufacturer tab
    ''' and passes each item's displayed name to DeleteManufacturerName. It then reloads all four
    ''' manufacturer lists. The DeleteManufacturer instance is not shown here; only SelectedTabPage
    ''' and DeleteManufacturerName are used.
    ''' </summary>
    Private Sub btnMfgDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMfgDelete.Click
        Dim lvi As ListViewItem
        ' Starts as Nothing and is replaced by the SelectedItems collection of whichever of the
        ' four tabs matches the active tab by Name.
        Dim lvsic As ListView.SelectedListViewItemCollection = Nothing
        Dim dlg As DeleteManufacturer
        Dim tpage As TabPage

        'Display a warning message
        Dim msgResult As DialogResult = _
            MessageBox.Show("Delete selected items?", "Confirm", _
                      MessageBoxButtons.YesNo, _
                      MessageBoxIcon.Question, _
                     MessageBoxDefaultButton.Button2)

        ' Button2 (No) is the default, so pressing Enter cancels, and only Yes goes on to delete.
        If msgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        dlg = New DeleteManufacturer
        tpage = MfgTabCtl.SelectedTab

        'Set the selected page for the dlg
        dlg.SelectedTabPage = tpage

        'Submit the delete commands
        If MfgTabCtl.SelectedTab.Name = MfgAirframeTabPage.Name Then
            ' Here tabs are matched by their Name property, whereas the select and clear handlers
            ' compare the TabPage objects themselves.
            lvsic = MfgAirframeListView.SelectedItems
        End If

        If MfgTabCtl.SelectedTab.Name = MfgEngineTabPage.Name Then
            lvsic = MfgEngineListView.SelectedItems
        End If

        If MfgTabCtl.SelectedTab.Name = MfgPropTabPage.Name Then
            lvsic = MfgPropListView.SelectedItems
        End If

        If MfgTabCtl.SelectedTab.Name = MfgAPUTabPage.Name Then
            lvsic = MfgAPUListView.SelectedItems
        End If

        'Loop thru the selected manufacturers
        For Each lvi In lvsic
            'Delete the manufacturer 
            dlg.DeleteManufacturerName(lvi.Text)
        Next

        ' Reloads from the database only after the loop has passed every selected name. The list
        ' view is therefore cleared only once all deletes have been issued, while SelectedItems is
        ' still intact.
        RefreshManufacturerView()
    End Sub

    ''' <summary>
    ''' Model version of btnMfgDelete_Click. It confirms with No as the default, takes the active
    ''' model tab's selected items, and passes each item's text to DeleteModelName.
    ''' </summary>
    Private Sub btnModelDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModelDelete.Click
        Dim lvi As ListViewItem
        Dim lvsic As ListView.SelectedListViewItemCollection = Nothing
        Dim dlg As DeleteModel
        Dim tpage As TabPage

        'Display a warning message
        Dim msgResult As DialogResult = _
            MessageBox.Show("Delete selected items?", "Confirm", _
                      MessageBoxButtons.YesNo, _
                      MessageBoxIcon.Question, _
                     MessageBoxDefaultButton.Button2)

        If msgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        dlg = New DeleteModel
        ' DeleteModel receives the active tab before any delete call, the same order the
        ' manufacturer handler uses.
        tpage = ModelTabCtl.SelectedTab

        'Set the selected page for the dlg
        dlg.SelectedTabPage = tpage

        'Delete all of the selected models
        If ModelTabCtl.SelectedTab.Name = ModelAirframeTabPage.Name Then
            lvsic = ModelAirframeListView.SelectedItems
        End If

        If ModelTabCtl.SelectedTab.Name = ModelEngineTabPage.Name Then
            lvsic = ModelEngineListView.SelectedItems
        End If

        If ModelTabCtl.SelectedTab.Name = ModelPropTabPage.Name Then
            lvsic = ModelPropListView.SelectedItems
        End If

        If ModelTabCtl.SelectedTab.Name = ModelAPUTabPage.Name Then
            lvsic = ModelAPUListView.SelectedItems
        End If

        'Loop thru the selected models
        For Each lvi In lvsic
            'Delete the model 
            dlg.DeleteModelName(lvi.Text)
        Next

        ' Rereads all four model lists so that the views show the table contents after the
        ' deletes.
        RefreshModelView()
    End Sub

End Class
