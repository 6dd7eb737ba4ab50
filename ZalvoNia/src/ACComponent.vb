' Represents one row of the Components table and holds the OleDb access to that table: single
' lookups, list loaders for screens and reports, insert, update, soft delete, shelving, restore
' and due-status arithmetic. Each loader builds a fresh ACComponent per row, decrypts Description
' through Registration, forces TOPAtInstall to "0" for non-Component types and appends the item to
' the caller's ArrayList. Inserts and updates encrypt Description first. Report loaders then
' derive NextDue or ProjectedDate, call ZalvoNia.IsItemDue and re-sort in memory through
' SortComponentsArray. Shelving flips IsShelved in the database and records a copy through an
' XmlWriter or ShelfComponentCollection.
Imports System.Xml

''' <summary>
''' An instance plays two roles. As a record, its properties carry one row. As a helper, its methods
''' load or save other instances that are passed in or created per row. Only SetDueStatus depends on
''' the calling instance's own record properties. The loaders change no property of Me and only
''' overwrite m_sSQLCmd, so any instance, even an empty New ACComponent, can run them.
''' </summary>
Public Class ACComponent

    ''' <summary>
    ''' Holds the most recent SELECT text. Each query method overwrites it before building its
    ''' adapter, so after a call it holds only the last statement that instance ran.
    ''' </summary>
    Private m_sSQLCmd As String = ""
    Private m_nComponentID As Integer
    Private m_nAircraftID As Integer
    Private m_nTabNumber As Integer
    Private m_nItemIndex As Integer
    ''' <summary>
    ''' Item category code. ItemTypeStrVal and ItemTypeIntVal map 0 to 4 onto AD, Service Info,
    ''' Component, Inspection and Publication. The loaders pass -1 as the NullSafeInteger default
    ''' for this column.
    ''' </summary>
    Private m_nItemType As Integer
    Private m_sDesc As String
    Private m_sAssyPartNum As String
    Private m_sSerialNum As String
    Private m_sATA As String
    Private m_sLocation As String
    ''' <summary>
    ''' Tracking unit. The comments inside LoadComponents label the raw codes 0 Hours, 1 Cycles, 2
    ''' RIN, 3 Date and 4 Landings, and LoadComponentsForDetailReport tests the same raw numbers.
    ''' Other methods compare against the _TrackBy names, so both spellings must stay in agreement.
    ''' </summary>
    Private m_nTrackBy As Integer
    ''' <summary>
    ''' The usage and life figures from here down to LifeOfPart are kept as strings. Every
    ''' calculation converts them with NullSafeDouble and a 0 default, and AddHours and AddCycles
    ''' write their sums back as text.
    ''' </summary>
    Private m_sAccumUsage As String
    Private m_sSinceNewHours As String
    Private m_sSinceOHHours As String
    Private m_sInstalledAtHours As String
    ''' <summary>
    ''' Every loader resets this to "0" when ItemType is not _ItemType.Component, and so do
    ''' AddComponent, UpdateComponent and MoveAssemblyItemToShelf. As a result, a real value
    ''' survives a load or a save only for Component items.
    ''' </summary>
    Private m_sTOPAtInstall As String
    Private m_sLifeOfPart As String
    ''' <summary>
    ''' No loader reads this from a row, and no INSERT or UPDATE here writes it.
    ''' LoadComponentsForFlightStatusReport and LoadComponentsForDetailReport compute it as
    ''' InstalledAtHours + LifeOfPart - TOPAtInstall and store it as formatted text.
    ''' </summary>
    Private m_sNextDue As String
    Private m_sDueDate As String
    Private m_bCompliedViaReplacement As Boolean
    ''' <summary>
    ''' CompliedViaOH also decides whether AddHours and AddCycles advance SinceOHHours alongside
    ''' SinceNewHours and AccumUsage.
    ''' </summary>
    Private m_bCompliedViaOH As Boolean
    Private m_sDateInstalled As String
    Private m_sProjectedDate As String
    Private m_sTaskNotes As String
    Private m_sNotes As String
    ''' <summary>
    ''' Shelved rows stay in Components with this flag set. The report and work-card loaders exclude
    ''' them in SQL. AddComponent inserts every new row with IsShelved False, whatever this field
    ''' holds.
    ''' </summary>
    Private m_bIsShelved As Boolean
    ''' <summary>
    ''' Marks a shelved row that MoveAssemblyItemToShelf turned into an assembly item. Only
    ''' LoadComponents and LoadAllACShelvedAssemblyItems read it from a row, and neither
    ''' AddComponent nor UpdateComponent writes it.
    ''' </summary>
    Private m_bIsAssemblyItem As Boolean
    Private m_bIsFlightStatusItem As Boolean
    Private m_bIsOnConditionItem As Boolean
    Private m_bHighLightItem As Boolean
    Private m_sEnteredBy As String
    ''' <summary>
    ''' Loaders read this with CDate and no null guard, so every loaded row needs an EnteredOn
    ''' value. Inserts and updates write it as a short date string, which drops the time of day.
    ''' </summary>
    Private m_dtEnteredOn As Date
    Private m_sIRN As String

    ''' <summary>
    ''' Only LoadAllACShelvedAssemblyItems reads the five assembly fields from a row, and only
    ''' MoveAssemblyItemToShelf writes them to one. Otherwise they travel through the XML writer and
    ''' the shelf collection.
    ''' </summary>
    Private m_sAssemblySerialNum As String
    Private m_dAssemblyHours As Double
    Private m_dAssemblyCycles As Double
    Private m_sAssemblyMfg As String
    Private m_sAssemblyModel As String
    Private m_dUnitsRemaining As Double
    ''' <summary>
    ''' SetDaysRemaining fills this with total divided by average, or -1. The report loaders read it
    ''' and add the rounded value to today to produce a ProjectedDate.
    ''' </summary>
    Private m_dDaysRemaining As Double
    Private m_bItemComplete As Boolean
    Private m_nDueStatus As Integer
    ''' <summary>
    ''' Only LoadAllComponentsForAC reads the lock state from a row. No statement in this class
    ''' writes RecLocked or LockedBy back.
    ''' </summary>
    Private m_bRecLocked As Boolean = False
    Private m_sLockedBy As String = ""
    
    Public Property RecLocked() As Boolean
        Get
            Return m_bRecLocked
        End Get
        Set(ByVal value As Boolean)
            m_bRecLocked = value
        End Set
    End Property
    Public Property LockedBy() As String
        Get
            Return m_sLockedBy
        End Get
        Set(ByVal value As String)
            m_sLockedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Per-unit totals and averages, passed by value into SetDueStatus. SetTotalAndAvgTimes picks
    ''' one total/average pair by tab and tracking unit. Only the airframe group's RIN and landing
    ''' members are ever selected; the engine, prop and APU groups supply hours and cycles.
    ''' </summary>
    Structure _ItemTimes
        'Get these from the Aircraft Table
        Public dAFAvgHours As Double
        Public dAFTotalHours As Double
        Public dAFAvgCycles As Double
        Public dAFTotalCycles As Double
        Public dAFAvgRIN As Double
        Public dAFTotalRIN As Double
        Public dAFAvgLandings As Double
        Public dAFTotalLandings As Double
        Public dEng1AvgHours As Double
        Public dEng1TotalHours As Double
        Public dEng1AvgCycles As Double
        Public dEng1TotalCycles As Double
        Public dEng2AvgHours As Double
        Public dEng2TotalHours As Double
        Public dEng2AvgCycles As Double
        Public dEng2TotalCycles As Double
        Public dEng3AvgHours As Double
        Public dEng3TotalHours As Double
        Public dEng3AvgCycles As Double
        Public dEng3TotalCycles As Double
        Public dEng4AvgHours As Double
        Public dEng4TotalHours As Double
        Public dEng4AvgCycles As Double
        Public dEng4TotalCycles As Double
        Public dProp1AvgHours As Double
        Public dProp1TotalHours As Double
        Public dProp1AvgCycles As Double
        Public dProp1TotalCycles As Double
        Public dProp2AvgHours As Double
        Public dProp2TotalHours As Double
        Public dProp2AvgCycles As Double
        Public dProp2TotalCycles As Double
        Public dProp3AvgHours As Double
        Public dProp3TotalHours As Double
        Public dProp3AvgCycles As Double
        Public dProp3TotalCycles As Double
        Public dProp4AvgHours As Double
        Public dProp4TotalHours As Double
        Public dProp4AvgCycles As Double
        Public dProp4TotalCycles As Double
        Public dAPUAvgHours As Double
        Public dAPUTotalHours As Double
        Public dAPUAvgCycles As Double
        Public dAPUTotalCycles As Double
    End Structure

    ''' <summary>
    ''' No statement here has a column for SeqNum. It only moves between ACComponent and
    ''' ShelfComponent when an assembly item is shelved or restored.
    ''' </summary>
    Private _SeqNum As Integer
    Public Property SeqNum() As Integer
        Get
            Return _SeqNum
        End Get
        Set(ByVal value As Integer)
            _SeqNum = value
        End Set
    End Property

    ''' <summary>
    ''' Five description/name pairs, each stored in its own column. ValidateComponent turns each
    ''' Nothing into "" before an insert. UpdateComponent's SET list leaves these columns untouched.
    ''' </summary>
    Private m_sDocDesc1 As String
    Public Property DocDesc1() As String
        Get
            Return m_sDocDesc1
        End Get
        Set(ByVal value As String)
            m_sDocDesc1 = value
        End Set
    End Property

    Private m_sDocDesc2 As String
    Public Property DocDesc2() As String
        Get
            Return m_sDocDesc2
        End Get
        Set(ByVal value As String)
            m_sDocDesc2 = value
        End Set
    End Property

    Private m_sDocDesc3 As String
    Public Property DocDesc3() As String
        Get
            Return m_sDocDesc3
        End Get
        Set(ByVal value As String)
            m_sDocDesc3 = value
        End Set
    End Property

    Private m_sDocDesc4 As String
    Public Property DocDesc4() As String
        Get
            Return m_sDocDesc4
        End Get
        Set(ByVal value As String)
            m_sDocDesc4 = value
        End Set
    End Property

    Private m_sDocDesc5 As String
    Public Property DocDesc5() As String
        Get
            Return m_sDocDesc5
        End Get
        Set(ByVal value As String)
            m_sDocDesc5 = value
        End Set
    End Property

    Private m_sDocName1 As String
    Public Property DocName1() As String
        Get
            Return m_sDocName1
        End Get
        Set(ByVal value As String)
            m_sDocName1 = value
        End Set
    End Property

    Private m_sDocName2 As String
    Public Property DocName2() As String
        Get
            Return m_sDocName2
        End Get
        Set(ByVal value As String)
            m_sDocName2 = value
        End Set
    End Property

    Private m_sDocName3 As String
    Public Property DocName3() As String
        Get
            Return m_sDocName3
        End Get
        Set(ByVal value As String)
            m_sDocName3 = value
        End Set
    End Property

    Private m_sDocName4 As String
    Public Property DocName4() As String
        Get
            Return m_sDocName4
        End Get
        Set(ByVal value As String)
            m_sDocName4 = value
        End Set
    End Property

    Private m_sDocName5 As String
    Public Property DocName5() As String
        Get
            Return m_sDocName5
        End Get
        Set(ByVal value As String)
            m_sDocName5 = value
        End Set
    End Property

    ''' <summary>
    ''' The INSERT and UPDATE statements have no columns for the sign-off fields.
    ''' MoveComponentToShelf writes them to the XML, and they are copied to and from ShelfComponent.
    ''' </summary>
    Private m_sSignOffBy As String
    Public Property SignOffBy() As String
        Get
            Return m_sSignOffBy
        End Get
        Set(ByVal value As String)
            m_sSignOffBy = value
        End Set
    End Property

    Private m_sSignOffCertNum As String
    Public Property SignOffCertNum() As String
        Get
            Return m_sSignOffCertNum
        End Get
        Set(ByVal value As String)
            m_sSignOffCertNum = value
        End Set
    End Property

    Private m_sSignOffDate As String
    Public Property SignOffDate() As String
        Get
            Return m_sSignOffDate
        End Get
        Set(ByVal value As String)
            m_sSignOffDate = value
        End Set
    End Property

    Public Property AssemblySerialNum() As String
        Get
            Return m_sAssemblySerialNum
        End Get
        Set(ByVal value As String)
            m_sAssemblySerialNum = value
        End Set
    End Property

    Public Property AssemblyHours() As Double
        Get
            Return m_dAssemblyHours
        End Get
        Set(ByVal value As Double)
            m_dAssemblyHours = value
        End Set
    End Property

    Public Property AssemblyCycles() As Double
        Get
            Return m_dAssemblyCycles
        End Get
        Set(ByVal value As Double)
            m_dAssemblyCycles = value
        End Set
    End Property

    Public Property AssemblyMfg() As String
        Get
            Return m_sAssemblyMfg
        End Get
        Set(ByVal value As String)
            m_sAssemblyMfg = value
        End Set
    End Property

    Public Property AssemblyModel() As String
        Get
            Return m_sAssemblyModel
        End Get
        Set(ByVal value As String)
            m_sAssemblyModel = value
        End Set
    End Property

    ''' <summary>
    ''' Only LoadComponentsForStatusReport assigns this in this class, and only to zero it for
    ''' on-condition items.
    ''' </summary>
    Public Property UnitsRemaining() As Double
        Get
            Return m_dUnitsRemaining
        End Get
        Set(ByVal value As Double)
            m_dUnitsRemaining = value
        End Set
    End Property

    Public Property DaysRemaining() As Double
        Get
            Return m_dDaysRemaining
        End Get
        Set(ByVal value As Double)
            m_dDaysRemaining = value
        End Set
    End Property

    Public Property AircraftID() As Integer
        Get
            Return m_nAircraftID
        End Get
        Set(ByVal value As Integer)
            m_nAircraftID = value
        End Set
    End Property

    Public Property ItemComplete() As Boolean
        Get
            Return m_bItemComplete
        End Get
        Set(ByVal value As Boolean)
            m_bItemComplete = value
        End Set
    End Property

    Public Property ItemType() As Integer
        Get
            Return m_nItemType
        End Get
        Set(ByVal value As Integer)
            m_nItemType = value
        End Set
    End Property

    Public Property ItemIndex() As Integer
        Get
            Return m_nItemIndex
        End Get
        Set(ByVal value As Integer)
            m_nItemIndex = value
        End Set
    End Property

    Public Property IsOnConditionItem() As Boolean
        Get
            Return m_bIsOnConditionItem
        End Get
        Set(ByVal value As Boolean)
            m_bIsOnConditionItem = value
        End Set
    End Property


    Public Property HighLightItem() As Boolean
        Get
            Return m_bHighLightItem
        End Get
        Set(ByVal value As Boolean)
            m_bHighLightItem = value
        End Set
    End Property

    Public Property NextDue() As String
        Get
            Return m_sNextDue
        End Get
        Set(ByVal value As String)
            m_sNextDue = value
        End Set
    End Property

    Public Property EnteredBy() As String
        Get
            Return m_sEnteredBy
        End Get
        Set(ByVal value As String)
            m_sEnteredBy = value
        End Set
    End Property

    Public Property EnteredOn() As Date
        Get
            Return m_dtEnteredOn
        End Get
        Set(ByVal value As Date)
            m_dtEnteredOn = value
        End Set
    End Property

    Public Property TabNumber() As Integer
        Get
            Return m_nTabNumber
        End Get
        Set(ByVal value As Integer)
            m_nTabNumber = value
        End Set
    End Property
    Public Property AssyPartNum() As String
        Get
            Return m_sAssyPartNum
        End Get
        Set(ByVal value As String)
            m_sAssyPartNum = value
        End Set
    End Property
    Public Property SerialNum() As String
        Get
            Return m_sSerialNum
        End Get
        Set(ByVal value As String)
            m_sSerialNum = value
        End Set
    End Property
    Public Property TrackBy() As Integer
        Get
            Return m_nTrackBy
        End Get
        Set(ByVal value As Integer)
            m_nTrackBy = value
        End Set
    End Property
    Public Property ProjectedDate() As String
        Get
            Return m_sProjectedDate
        End Get
        Set(ByVal value As String)
            m_sProjectedDate = value
        End Set
    End Property
    Public Property IRN() As String
        Get
            Return m_sIRN
        End Get
        Set(ByVal value As String)
            m_sIRN = value
        End Set
    End Property
    Public Property ATA() As String
        Get
            Return m_sATA
        End Get
        Set(ByVal value As String)
            m_sATA = value
        End Set
    End Property
    Public Property Location() As String
        Get
            Return m_sLocation
        End Get
        Set(ByVal value As String)
            m_sLocation = value
        End Set
    End Property
    Public Property AccumUsage() As String
        Get
            Return m_sAccumUsage
        End Get
        Set(ByVal value As String)
            m_sAccumUsage = value
        End Set
    End Property
    Public Property SinceNewHours() As String
        Get
            Return m_sSinceNewHours
        End Get
        Set(ByVal value As String)
            m_sSinceNewHours = value
        End Set
    End Property
    Public Property SinceOHHours() As String
        Get
            Return m_sSinceOHHours
        End Get
        Set(ByVal value As String)
            m_sSinceOHHours = value
        End Set
    End Property
    Public Property InstalledAtHours() As String
        Get
            Return m_sInstalledAtHours
        End Get
        Set(ByVal value As String)
            m_sInstalledAtHours = value
        End Set
    End Property
    Public Property TOPAtInstall() As String
        Get
            Return m_sTOPAtInstall
        End Get
        Set(ByVal value As String)
            m_sTOPAtInstall = value
        End Set
    End Property
    Public Property LifeOfPart() As String
        Get
            Return m_sLifeOfPart
        End Get
        Set(ByVal value As String)
            m_sLifeOfPart = value
        End Set
    End Property

    Public Property DueDate() As String
        Get
            Return m_sDueDate
        End Get
        Set(ByVal value As String)
            m_sDueDate = value
        End Set
    End Property

    Public Property CompliedViaReplacement() As Boolean
        Get
            Return m_bCompliedViaReplacement
        End Get
        Set(ByVal value As Boolean)
            m_bCompliedViaReplacement = value
        End Set
    End Property

    Public Property CompliedViaOH() As Boolean
        Get
            Return m_bCompliedViaOH
        End Get
        Set(ByVal value As Boolean)
            m_bCompliedViaOH = value
        End Set
    End Property

    Public Property DateInstalled() As String
        Get
            Return m_sDateInstalled
        End Get
        Set(ByVal value As String)
            m_sDateInstalled = value
        End Set
    End Property


    Public Property TaskNotes() As String
        Get
            Return m_sTaskNotes
        End Get
        Set(ByVal value As String)
            m_sTaskNotes = value
        End Set
    End Property


    Public Property Notes() As String
        Get
            Return m_sNotes
        End Get
        Set(ByVal value As String)
            m_sNotes = value
        End Set
    End Property


    Public Property DueStatus() As Integer
        Get
            Return m_nDueStatus
        End Get
        Set(ByVal value As Integer)
            m_nDueStatus = value
        End Set
    End Property


    Public Property IsShelved() As Boolean
        Get
            Return m_bIsShelved
        End Get
        Set(ByVal value As Boolean)
            m_bIsShelved = value
        End Set
    End Property


    Public Property IsAssemblyItem() As Boolean
        Get
            Return m_bIsAssemblyItem
        End Get
        Set(ByVal value As Boolean)
            m_bIsAssemblyItem = value
        End Set
    End Property
    Public Property IsFlightStatusItem() As Boolean
        Get
            Return m_bIsFlightStatusItem
        End Get
        Set(ByVal value As Boolean)
            m_bIsFlightStatusItem = value
        End Set
    End Property

    Public Property ComponentID() As Integer
        Get
            Return m_nComponentID
        End Get
        Set(ByVal value As Integer)
            m_nComponentID = value
        End Set
    End Property

    Public Property Desc() As String
        Get
            Return m_sDesc
        End Get
        Set(ByVal value As String)
            m_sDesc = value
        End Set
    End Property

    ''' <summary>
    ''' Converts a type code to its display label. Codes 0 to 4 map to the five labels; any other
    ''' value, including the -1 default used by the loaders, yields "?".
    ''' </summary>
    Public Function ItemTypeStrVal(ByVal nItemType As Integer) As String
        Dim sTmp As String

        Select Case nItemType
            Case 0
                sTmp = "AD"
            Case 1
                sTmp = "Service Info"
            Case 2
                sTmp = "Component"
            Case 3
                sTmp = "Inspection"
            Case 4
                sTmp = "Publication"
            Case Else
                sTmp = "?"
        End Select
        Return sTmp
    End Function
    ''' <summary>
    ''' Inverse of ItemTypeStrVal. The label is lower-cased and trimmed first, so "  Service Info "
    ''' gives 1. An unknown label, or the "?" that ItemTypeStrVal returns for a bad code, gives -1.
    ''' A Nothing argument throws at ToLower.
    ''' </summary>
    Public Function ItemTypeIntVal(ByVal sItemType As String) As Integer
        sItemType = sItemType.ToLower
        sItemType = sItemType.Trim

        Select Case sItemType
            Case "ad"
                Return 0
            Case "service info"
                Return 1
            Case "component"
                Return 2
            Case "inspection"
                Return 3
            Case "publication"
                Return 4
            Case Else
                Return -1
        End Select
    End Function
    ''' <summary>
    ''' Prepares a component for insertion and reports whether it is acceptable. It mutates
    ''' componentToValidate in place, so the caller's object changes even when the result is False.
    ''' The only check that can fail is an empty Desc. Everything else is normalisation: straight
    ''' apostrophes become an acute accent (O'Ring becomes O´Ring), and Nothing strings become "".
    ''' </summary>
    Public Function ValidateComponent(ByVal componentToValidate As ACComponent) As Boolean
        Dim bRetCode As Boolean = True

        ' An empty Desc only clears the result; normalising continues for the other fields. Desc
        ' must not be Nothing, because its Replace below has no Try around it, unlike the later
        ' fields.
        If String.IsNullOrEmpty(componentToValidate.Desc) Then
            bRetCode = False
        End If
        componentToValidate.Desc = componentToValidate.Desc.Replace("'", "´")

        ' For each guarded field, a Nothing value makes Replace throw and the Catch substitutes
        ' "". After these blocks, none of the guarded fields is Nothing.
        Try
            componentToValidate.AssyPartNum = componentToValidate.AssyPartNum.Replace("'", "´")
        Catch
            componentToValidate.AssyPartNum = ""
        End Try

        Try
            componentToValidate.SerialNum = componentToValidate.SerialNum.Replace("'", "´")
        Catch
            componentToValidate.SerialNum = ""
        End Try

        Try
            componentToValidate.ATA = componentToValidate.ATA.Replace("'", "´")
        Catch
            componentToValidate.ATA = ""
        End Try

        Try
            componentToValidate.IRN = componentToValidate.IRN.Replace("'", "´")
        Catch
            componentToValidate.IRN = ""
        End Try

        Try
            componentToValidate.Location = componentToValidate.Location.Replace("'", "´")
        Catch
            componentToValidate.Location = ""
        End Try

        Try
            componentToValidate.TaskNotes = componentToValidate.TaskNotes.Replace("'", "´")
        Catch
            componentToValidate.TaskNotes = ""
        End Try

        ' These fields are normalised but not escaped. IsNullOrEmpty is true for both Nothing and
        ' "", and assigning "" means AddComponent receives a string rather than Nothing for each
        ' of them.
        If String.IsNullOrEmpty(componentToValidate.ProjectedDate) Then
            componentToValidate.ProjectedDate = ""
        End If
        If String.IsNullOrEmpty(componentToValidate.DueDate) Then
            componentToValidate.DueDate = ""
        End If
        If String.IsNullOrEmpty(componentToValidate.DateInstalled) Then
            componentToValidate.DateInstalled = ""
        End If
        If String.IsNullOrEmpty(componentToValidate.SinceNewHours) Then
            componentToValidate.SinceNewHours = ""
        End If
        If String.IsNullOrEmpty(componentToValidate.SinceOHHours) Then
            componentToValidate.SinceOHHours = ""
        End If
        If String.IsNullOrEmpty(componentToValidate.TOPAtInstall) Then
            componentToValidate.TOPAtInstall = ""
        End If
        If String.IsNullOrEmpty(componentToValidate.InstalledAtHours) Then
            componentToValidate.InstalledAtHours = ""
        End If
        If String.IsNullOrEmpty(componentToValidate.AccumUsage) Then
            componentToValidate.AccumUsage = ""
        End If
        If String.IsNullOrEmpty(componentToValidate.LifeOfPart) Then
            componentToValidate.LifeOfPart = ""
        End If

        Try
            componentToValidate.Notes = componentToValidate.Notes.Replace("'", "´")
        Catch
            componentToValidate.Notes = ""
        End Try

        ' An unset author defaults to the literal "System", the same fallback UpdateComponent uses
        ' when no user name is known.
        If String.IsNullOrEmpty(componentToValidate.EnteredBy) Then
            componentToValidate.EnteredBy = "System"
        End If
        If String.IsNullOrEmpty(componentToValidate.DocName1) Then
            componentToValidate.DocName1 = ""
        End If

        If String.IsNullOrEmpty(componentToValidate.DocDesc1) Then
            componentToValidate.DocDesc1 = ""
        End If

        If String.IsNullOrEmpty(componentToValidate.DocName2) Then
            componentToValidate.DocName2 = ""
        End If

        If String.IsNullOrEmpty(componentToValidate.DocDesc2) Then
            componentToValidate.DocDesc2 = ""
        End If

        If String.IsNullOrEmpty(componentToValidate.DocName3) Then
            componentToValidate.DocName3 = ""
        End If

        If String.IsNullOrEmpty(componentToValidate.DocDesc3) Then
            componentToValidate.DocDesc3 = ""
        End If

        If String.IsNullOrEmpty(componentToValidate.DocName4) Then
            componentToValidate.DocName4 = ""
        End If

        If String.IsNullOrEmpty(componentToValidate.DocDesc4) Then
            componentToValidate.DocDesc4 = ""
        End If

        If String.IsNullOrEmpty(componentToValidate.DocName5) Then
            componentToValidate.DocName5 = ""
        End If

        If String.IsNullOrEmpty(componentToValidate.DocDesc5) Then
            componentToValidate.DocDesc5 = ""
        End If

        Return bRetCode
    End Function

    ''' <summary>
    ''' Fills the caller-supplied componentItem from the non-deleted row with the given ID in the
    ''' work database. The object must already exist, because its properties are assigned directly.
    ''' When no row matches, a message box is shown and False is returned. Connection and query
    ''' errors are not caught and reach the caller. ItemIndex, IsAssemblyItem and the lock fields
    ''' are not read, so they keep whatever componentItem held.
    ''' </summary>
    Public Function FindComponent(ByVal nComponentID As Integer, ByRef componentItem As ACComponent) As Boolean
        Dim bRetCode As Boolean = False

        m_sSQLCmd = "select * from Components where Deleted=False and ID = " & nComponentID.ToString
        Dim cn As New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As New DataSet
        da.Fill(objDS, "Components")
        cn.Close()

        ' On a failed lookup the dialog always appears before False is returned. A caller that
        ' only probes for existence will therefore interrupt the user.
        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            MessageBox.Show("No records found during search!")
            Return False
        End If
        Dim objReg As New Registration

        ' Only Rows(0) is used; any further matching rows are ignored.
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        ' The second argument to each NullSafe helper is the default handed to it: -1 for integer
        ' codes and "" for text. A caller can test for -1 to spot an integer code the row did not
        ' supply.
        componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
        componentItem.AircraftID = NullSafeInteger(row("AircraftID"), -1)
        componentItem.Desc = NullSafeString(row("Description"), "")
        componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
        componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
        componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
        componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
        componentItem.ATA = NullSafeString(row("ATA"), "")
        componentItem.IRN = NullSafeString(row("IRN"), "")
        componentItem.Location = NullSafeString(row("Location"), "")
        componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
        componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
        componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
        componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
        componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
        componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
        componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
        componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
        componentItem.DueDate = NullSafeString(row("DueDate"), "")
        componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
        componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
        componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
        componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
        componentItem.Notes = NullSafeString(row("Notes"), "")
        componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
        componentItem.DocName1 = NullSafeString(row("DocName1"), "")
        componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
        componentItem.DocName2 = NullSafeString(row("DocName2"), "")
        componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
        componentItem.DocName3 = NullSafeString(row("DocName3"), "")
        componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
        componentItem.DocName4 = NullSafeString(row("DocName4"), "")
        componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
        componentItem.DocName5 = NullSafeString(row("DocName5"), "")
        componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
        componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
        componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
        componentItem.HighLightItem = NullSafeBoolean(row("HighlightItem"))
        componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
        ' EnteredOn is the one column converted with a plain CDate. A row without it raises an
        ' exception here, after the earlier properties of componentItem have already been
        ' overwritten.
        componentItem.EnteredOn = CDate(row("EnteredOn"))

        If componentItem.ItemType <> _ItemType.Component Then
            componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
        End If

        ' Decryption runs after every assignment. Until this line, componentItem.Desc holds the
        ' stored text, not the readable description.
        componentItem.Desc = objReg.Decrypt(componentItem.Desc)

        bRetCode = True
        Return bRetCode
    End Function
    ''' <summary>
    ''' Same mapping, defaults, dialog and decryption as FindComponent, but reads through
    ''' m_PrimaryConnStr, so it sees the primary database rather than the work copy.
    ''' </summary>
    Public Function FindPrimaryDBComponent(ByVal nComponentID As Integer, ByRef componentItem As ACComponent) As Boolean
        Dim bRetCode As Boolean = False

        m_sSQLCmd = "select * from Components where Deleted=False and ID = " & nComponentID.ToString
        Dim cn As New OleDb.OleDbConnection(ZalvoNia.m_PrimaryConnStr)
        cn.Open()
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As New DataSet
        da.Fill(objDS, "Components")
        cn.Close()

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            MessageBox.Show("No records found during search!")
            Return False
        End If
        Dim objReg As New Registration

        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
        componentItem.AircraftID = NullSafeInteger(row("AircraftID"), -1)
        componentItem.Desc = NullSafeString(row("Description"), "")
        componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
        componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
        componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
        componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
        componentItem.ATA = NullSafeString(row("ATA"), "")
        componentItem.IRN = NullSafeString(row("IRN"), "")
        componentItem.Location = NullSafeString(row("Location"), "")
        componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
        componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
        componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
        componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
        componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
        componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
        componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
        componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
        componentItem.DueDate = NullSafeString(row("DueDate"), "")
        componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
        componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
        componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
        componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
        componentItem.Notes = NullSafeString(row("Notes"), "")
        componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
        componentItem.DocName1 = NullSafeString(row("DocName1"), "")
        componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
        componentItem.DocName2 = NullSafeString(row("DocName2"), "")
        componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
        componentItem.DocName3 = NullSafeString(row("DocName3"), "")
        componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
        componentItem.DocName4 = NullSafeString(row("DocName4"), "")
        componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
        componentItem.DocName5 = NullSafeString(row("DocName5"), "")
        componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
        componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
        componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
        componentItem.HighLightItem = NullSafeBoolean(row("HighlightItem"))
        componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
        componentItem.EnteredOn = CDate(row("EnteredOn"))

        If componentItem.ItemType <> _ItemType.Component Then
            componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
        End If

        componentItem.Desc = objReg.Decrypt(componentItem.Desc)

        bRetCode = True
        Return bRetCode
    End Function
    ''' <summary>
    ''' Appends the aircraft's non-assembly items to componentsArray, optionally for one tab, and
    ''' gives each a DaysRemaining from the airframe figures on aircraftRec. Two filters stack.
    ''' bHideShelvedItems (default True) removes shelved rows in SQL; then bShelvedItemsOnly keeps
    ''' only shelved or only unshelved rows in memory. With bShelvedItemsOnly True and
    ''' bHideShelvedItems left True, the query has already dropped every shelved row, so nothing is
    ''' added. Callers wanting shelved items pass bHideShelvedItems False.
    ''' </summary>
    Public Function LoadComponents(ByVal aircraftRec As Aircraft, ByRef componentsArray As ArrayList, _
                                   ByVal nTabNumber As Integer, ByVal bShelvedItemsOnly As Boolean, _
                                   Optional bHideShelvedItems As Boolean = True) As Boolean
        Dim bRetCode As Boolean = False

        Dim nAircraft As Integer = aircraftRec.AircraftID
        ' A tab number of -1 means every tab; any other value adds a TabNumber condition.
        ' AircraftID and TabNumber are Integers, so the concatenated SQL contains only digits for
        ' them.
        If nTabNumber = -1 Then
            If bHideShelvedItems Then
                m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and AircraftID = " & nAircraft & " Order by ItemIndex ASC"
            Else
                m_sSQLCmd = "select * from Components where Deleted=False and AircraftID = " & nAircraft & " Order by ItemIndex ASC"
            End If
        Else
            If bHideShelvedItems Then
                m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraft & " Order by ItemIndex ASC"
            Else
                m_sSQLCmd = "select * from Components where Deleted=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraft & " Order by ItemIndex ASC"
            End If
        End If
        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)

        ' Only the open is guarded. A failure shows a fatal dialog and ends the whole process with
        ' exit code 1130, so no caller receives a result from this branch.
        Try
            cn.Open()
        Catch errcn As OleDb.OleDbException
            MessageBox.Show("Open failed in LoadComponents." & vbCrLf & _
                            "Please report to Tech Support at 555.010.0199." & vbCrLf & vbCrLf & _
                            "Application will close.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Environment.Exit(1130)
            Return False
        End Try

        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        ' False means the query returned no rows. When rows exist the method returns True, even if
        ' the assembly and shelf filters below keep none of them. Callers must check
        ' componentsArray.Count to know whether anything was added.
        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If

        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        ' Each row gets its own New ACComponent, so list entries never share state. AircraftID,
        ' RecLocked and the assembly fields are not read here and stay at their defaults.
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(row("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
            componentItem.IsAssemblyItem = NullSafeBoolean(row("IsAssemblyItem"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
            componentItem.EnteredOn = CDate(row("EnteredOn"))
            componentItem.HighLightItem = NullSafeBoolean(row("HighlightItem"))
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(row("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(row("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(row("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(row("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(row("DocName5"), "")
            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)

            ''Get the time values from the airframe that will be used to calculate the these Hours in days.

            Dim dCurrentACTime As Double = 0
            Dim dAvgTime As Double = 0
            ' Picks the airframe figure that matches the tracking unit, whatever tab the item sits
            ' on. Date-tracked items (3) and any unrecognised code keep both values at 0.
            Select Case componentItem.TrackBy
                Case 0 'Hours
                    dCurrentACTime = aircraftRec.AirframeHours
                    dAvgTime = aircraftRec.AirframeAvgHours
                Case 1 'Cycles
                    dCurrentACTime = aircraftRec.AirframeCycles
                    dAvgTime = aircraftRec.AirframeAvgCycles
                Case 2 'RIN
                    dCurrentACTime = aircraftRec.AirframeRIN
                    dAvgTime = aircraftRec.AirframeAvgRIN
                Case 3 'Date
                Case 4 'Landings
                    dCurrentACTime = aircraftRec.AirframeLandings
                    dAvgTime = aircraftRec.AirframeAvgLandings
            End Select
            ' SetDaysRemaining divides the total by the average, or stores -1 if either is 0. For
            ' example, 1200 airframe hours at an average of 40 gives DaysRemaining 30. A
            ' date-tracked item always gets -1 here.
            componentItem.SetDaysRemaining(dCurrentACTime, dAvgTime, componentItem)

            If componentItem.IsAssemblyItem = False Then 'Assembly items not loaded here.
                ' Assembly items are dropped before either shelf filter runs. The remaining items
                ' are kept only when IsShelved equals bShelvedItemsOnly.
                If bShelvedItemsOnly Then
                    If componentItem.IsShelved = True Then
                        componentsArray.Add(componentItem)
                    End If
                Else 'Not Shelved items only
                    If componentItem.IsShelved = False Then
                        componentsArray.Add(componentItem)
                    End If
                End If
            End If
        Next
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function





    ''' <summary>
    ''' Lists assembly items from the primary database, optionally for one tab, ordered by the
    ''' Description column. bHaveItems mirrors whether any row came back, and the return value is
    ''' the same flag. Rows are not filtered on IsShelved, and no DaysRemaining or due fields are
    ''' computed. Open and query failures are not caught.
    ''' </summary>
    Public Function LoadAllACShelvedAssemblyItems(ByRef componentsArray As ArrayList, _
                                                  ByVal nTabNumber As Integer, _
                                                  ByRef bHaveItems As Boolean) As Boolean
        Dim bRetCode As Boolean = False

        If nTabNumber = -1 Then
            ' There is no AircraftID condition, so the assembly items of every aircraft are
            ' returned.
            m_sSQLCmd = "select * from Components where Deleted=False and IsAssemblyItem=True Order by Description ASC"
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsAssemblyItem=True and TabNumber = " & nTabNumber & " Order by Description ASC"
        End If

        Dim cn As OleDb.OleDbConnection
        ' This is the only list loader that reads through m_PrimaryConnStr; the others use the
        ' work database.
        cn = New OleDb.OleDbConnection(ZalvoNia.m_PrimaryConnStr)
        cn.Open()
        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        ' bHaveItems is set on both paths, so a caller can rely on it even when False is returned.
        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            bHaveItems = False
            Return False
        Else
            bHaveItems = True
        End If

        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(row("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(row("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(row("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(row("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(row("DocName5"), "")

            componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
            componentItem.IsAssemblyItem = NullSafeBoolean(row("IsAssemblyItem"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
            componentItem.EnteredOn = CDate(row("EnteredOn"))
            ' The assembly fields are read only in this loader. The two numeric ones use 0 as
            ' their NullSafeDouble default.
            componentItem.AssemblySerialNum = NullSafeString(row("AssemblySerialNum"), "")
            componentItem.AssemblyHours = NullSafeDouble(row("AssemblyHours"), 0)
            componentItem.AssemblyCycles = NullSafeDouble(row("AssemblyCycles"), 0)
            componentItem.AssemblyMfg = NullSafeString(row("AssemblyMfg"), "")
            componentItem.AssemblyModel = NullSafeString(row("AssemblyModel"), "")
            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)
            componentsArray.Add(componentItem)
        Next
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function

    ''' <summary>
    ''' Loads every non-assembly item of one aircraft from the work database in ItemIndex order,
    ''' with no tab filter. It then keeps shelved or unshelved rows according to bShelvedItemsOnly.
    ''' It is the only loader that reads RecLocked and LockedBy. Like LoadComponents, it returns
    ''' True whenever rows exist, even if the shelf filter keeps none.
    ''' </summary>
    Public Function LoadAllComponentsForAC(ByRef componentsArray As ArrayList, ByVal nAircraftID As Integer, ByVal bShelvedItemsOnly As Boolean) As Boolean
        Dim bRetCode As Boolean = False

        m_sSQLCmd = "select * from Components where Deleted=False and IsAssemblyItem=False and AircraftID= " & nAircraftID & " Order by ItemIndex ASC"

        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If

        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(row("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(row("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(row("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(row("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(row("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(row("DocName5"), "")
            componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
            componentItem.EnteredOn = CDate(row("EnteredOn"))
            componentItem.HighLightItem = NullSafeBoolean(row("HighlightItem"))

            componentItem.RecLocked = NullSafeBoolean(row("RecLocked"))
            componentItem.LockedBy = NullSafeString(row("LockedBy"), "")

            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)

            If bShelvedItemsOnly Then
                If componentItem.IsShelved = True Then
                    componentsArray.Add(componentItem)
                End If
            Else 'Not Shelved items only
                If componentItem.IsShelved = False Then
                    componentsArray.Add(componentItem)
                End If
            End If
        Next
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function

    ''' <summary>
    ''' Builds the main report list: non-deleted, unshelved, non-assembly items of one aircraft,
    ''' optionally for one tab and optionally only flight-status items. SQL gives a first ordering.
    ''' Each item is then passed to ZalvoNia.IsItemDue with a 30-day window and given a
    ''' ProjectedDate if it has none, and SortComponentsArray re-sorts the finished list. Because
    ''' the array is passed ByRef through the sort, the caller's variable may point at a different
    ''' ArrayList on return.
    ''' </summary>
    Public Function LoadComponentsForReport(ByVal nAircraftID As Integer, ByRef componentsArray As ArrayList, ByVal nTabNumber As Integer, ByVal nSortBy As Integer, ByVal nSortOrder As Integer, Optional bFlightStatusItemsOnly As Boolean = False) As Boolean
        Dim bRetCode As Boolean = False
        Dim sSortOrder As String = ""
        Dim sSortBy As String = ""

        ' Any value other than K_SORT_ORDER_ASCENDING, including an unknown one, sorts descending.
        ' The value is also stored in m_nSortOrder before the query or the in-memory sort runs.
        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC"
        Else
            sSortOrder = "DESC"
        End If
        m_nSortOrder = nSortOrder

        ' Maps the report column to an ORDER BY clause. DueDT and ProjectedDT, whose values exist
        ' only after loading, fall back to Description, as do unknown codes; SortComponentsArray
        ' later reorders those two in memory. ItemType, Location and ItemIndex have no in-memory
        ' comparer, so their SQL order is final.
        If nSortBy = _ReportColumns.Description Then
            sSortBy = "Order By Description"
        ElseIf nSortBy = _ReportColumns.ItemType Then
            sSortBy = "Order By ItemType"
        ElseIf nSortBy = _ReportColumns.ATA Then
            sSortBy = "Order By ATA"
        ElseIf nSortBy = _ReportColumns.PartNum Then
            sSortBy = "Order By AssyPartNum"
        ElseIf nSortBy = _ReportColumns.SerialNum Then
            sSortBy = "Order By SerialNum"
        ElseIf nSortBy = _ReportColumns.TrackBy Then
            sSortBy = "Order By TrackBY"
        ElseIf nSortBy = _ReportColumns.DueDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.ProjectedDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.Location Then
            sSortBy = "Order By Location"
        ElseIf nSortBy = _ReportColumns.Notes Then
            sSortBy = "Order By Notes"
        ElseIf nSortBy = _ReportColumns.ItemIndex Then
            sSortBy = "Order By ItemIndex"
        Else
            sSortBy = "Order by Description"
        End If

        ' Shelved and assembly rows are excluded in SQL here, unlike LoadComponents, where shelved
        ' rows depend on its flags.
        If nTabNumber = -1 Then
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        End If

        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If

        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(row("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(row("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(row("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(row("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(row("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(row("DocName5"), "")
            componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
            componentItem.EnteredOn = CDate(row("EnteredOn"))
            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)
            ' IsItemDue is called with a 30-day window and its return value is discarded. Nothing
            ' in this method assigns DaysRemaining, so the projection below uses whatever
            ' IsItemDue leaves there, or the default 0.
            ZalvoNia.IsItemDue(componentItem, 30, False)
            ' A stored ProjectedDate wins; otherwise today plus CInt(DaysRemaining) days is used.
            ' CInt rounds halves to even, so 2.5 adds 2 days and 3.5 adds 4, and a negative value
            ' gives a past date. The result is a culture-formatted short date string.
            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                Dim dtNew As Date = Now
                dtNew = dtNew.AddDays(CInt(componentItem.DaysRemaining))
                componentItem.ProjectedDate = dtNew.ToShortDateString
            End If

            ' With bFlightStatusItemsOnly True, only IsFlightStatusItem items are kept. The SQL
            ' here does not filter on that column, so the test happens in memory after the due
            ' work.
            If bFlightStatusItemsOnly Then
                If componentItem.IsFlightStatusItem = True Then
                    componentsArray.Add(componentItem)
                End If
            Else
                componentsArray.Add(componentItem)
            End If
        Next
        ' Sorting happens after every item is appended. For columns without a comparer,
        ' SortComponentsArray leaves the SQL order untouched.
        SortComponentsArray(componentsArray, nSortBy, nSortOrder)
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function
    ''' <summary>
    ''' Same query, column mapping and per-item steps as LoadComponentsForReport, but every loaded
    ''' row is added. On-condition items have their remaining units and days zeroed after
    ''' ProjectedDate has been set.
    ''' </summary>
    Public Function LoadComponentsForStatusReport(ByVal nAircraftID As Integer, ByRef componentsArray As ArrayList, ByVal nTabNumber As Integer, ByVal nSortBy As Integer, ByVal nSortOrder As Integer, Optional bFlightStatusItemsOnly As Boolean = False) As Boolean
        Dim bRetCode As Boolean = False
        Dim sSortOrder As String = ""
        Dim sSortBy As String = ""

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC"
        Else
            sSortOrder = "DESC"
        End If
        m_nSortOrder = nSortOrder

        ' Same column mapping as the other report loaders; DueDT, ProjectedDT and unknown codes
        ' are ordered by Description until the in-memory sort.
        If nSortBy = _ReportColumns.Description Then
            sSortBy = "Order By Description"
        ElseIf nSortBy = _ReportColumns.ItemType Then
            sSortBy = "Order By ItemType"
        ElseIf nSortBy = _ReportColumns.ATA Then
            sSortBy = "Order By ATA"
        ElseIf nSortBy = _ReportColumns.PartNum Then
            sSortBy = "Order By AssyPartNum"
        ElseIf nSortBy = _ReportColumns.SerialNum Then
            sSortBy = "Order By SerialNum"
        ElseIf nSortBy = _ReportColumns.TrackBy Then
            sSortBy = "Order By TrackBY"
        ElseIf nSortBy = _ReportColumns.DueDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.ProjectedDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.Location Then
            sSortBy = "Order By Location"
        ElseIf nSortBy = _ReportColumns.Notes Then
            sSortBy = "Order By Notes"
        ElseIf nSortBy = _ReportColumns.ItemIndex Then
            sSortBy = "Order By ItemIndex"
        Else
            sSortBy = "Order by Description"
        End If

        If nTabNumber = -1 Then
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        End If

        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If

        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(row("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(row("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(row("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(row("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(row("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(row("DocName5"), "")
            componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
            componentItem.EnteredOn = CDate(row("EnteredOn"))
            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)
            ZalvoNia.IsItemDue(componentItem, 30, False)
            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                Dim dtNew As Date = Now
                dtNew = dtNew.AddDays(CInt(componentItem.DaysRemaining))
                componentItem.ProjectedDate = dtNew.ToShortDateString
            End If
            ' The zeroing comes after the ProjectedDate step. An on-condition item therefore keeps
            ' a projected date computed from its real DaysRemaining, while DaysRemaining and
            ' UnitsRemaining read 0 afterwards.
            If componentItem.IsOnConditionItem Then 'Override the daysremaining for on-condition items.
                componentItem.UnitsRemaining = 0
                componentItem.DaysRemaining = 0
            End If
            componentsArray.Add(componentItem)
        Next
        SortComponentsArray(componentsArray, nSortBy, nSortOrder)
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function
    ''' <summary>
    ''' Loads only flight-status items, which are also unshelved and non-assembly. Hours- and
    ''' cycles-tracked items get a NextDue figure before IsItemDue runs. ProjectedDate comes from
    ''' the stored value, then from DueDate, then from today plus the rounded DaysRemaining.
    ''' </summary>
    Public Function LoadComponentsForFlightStatusReport(ByVal nAircraftID As Integer, ByRef componentsArray As ArrayList, ByVal nTabNumber As Integer, ByVal nSortBy As Integer, ByVal nSortOrder As Integer) As Boolean
        Dim bRetCode As Boolean = False
        Dim sSortOrder As String = ""
        Dim sSortBy As String = ""

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC"
        Else
            sSortOrder = "DESC"
        End If
        m_nSortOrder = nSortOrder

        ' The ORDER BY choice matches the other report loaders; date columns fall back to
        ' Description and are reordered by SortComponentsArray.
        If nSortBy = _ReportColumns.Description Then
            sSortBy = "Order By Description"
        ElseIf nSortBy = _ReportColumns.ItemType Then
            sSortBy = "Order By ItemType"
        ElseIf nSortBy = _ReportColumns.ATA Then
            sSortBy = "Order By ATA"
        ElseIf nSortBy = _ReportColumns.PartNum Then
            sSortBy = "Order By AssyPartNum"
        ElseIf nSortBy = _ReportColumns.SerialNum Then
            sSortBy = "Order By SerialNum"
        ElseIf nSortBy = _ReportColumns.TrackBy Then
            sSortBy = "Order By TrackBY"
        ElseIf nSortBy = _ReportColumns.DueDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.ProjectedDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.Location Then
            sSortBy = "Order By Location"
        ElseIf nSortBy = _ReportColumns.Notes Then
            sSortBy = "Order By Notes"
        ElseIf nSortBy = _ReportColumns.ItemIndex Then
            sSortBy = "Order By ItemIndex"
        Else
            sSortBy = "Order by Description"
        End If

        If nTabNumber = -1 Then
            ' IsFlightStatusItem=True is part of the WHERE clause here, so no in-memory flag
            ' filter is needed, unlike LoadComponentsForReport.
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and IsFlightStatusItem=True and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and IsFlightStatusItem=True and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        End If

        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If

        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(row("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(row("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(row("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(row("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(row("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(row("DocName5"), "")
            componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
            componentItem.EnteredOn = CDate(row("EnteredOn"))
            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)

            ' NextDue = InstalledAtHours + LifeOfPart - TOPAtInstall, formatted with two decimals
            ' and group separators. For example, installed at 1000, life 600 and TOP 0 gives
            ' "1,600.00" under an English culture. For non-Component types TOP was forced to "0"
            ' above, so their result is simply installed-at plus life. Other tracking units leave
            ' NextDue untouched.
            If componentItem.TrackBy = _TrackBy.Hours Or componentItem.TrackBy = _TrackBy.Cycles Then
                componentItem.NextDue = String.Format("{0:N2}", NullSafeDouble(componentItem.InstalledAtHours, 0) + NullSafeDouble(componentItem.LifeOfPart, 0) - NullSafeDouble(componentItem.TOPAtInstall, 0))
            End If

            ' IsItemDue runs after NextDue is computed, so for hours and cycles items it receives
            ' the object with NextDue already formatted.
            ZalvoNia.IsItemDue(componentItem, 30, False)
            ' A calendar DueDate is copied into an empty ProjectedDate before the day-count
            ' fallback, so date-tracked items show their own due date instead of today plus
            ' DaysRemaining. VB's And evaluates both operands; neither has side effects here.
            If (Not String.IsNullOrEmpty(componentItem.DueDate)) And (String.IsNullOrEmpty(componentItem.ProjectedDate)) Then
                componentItem.ProjectedDate = componentItem.DueDate
            End If
            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                Dim dtNew As Date = Now
                dtNew = dtNew.AddDays(CInt(componentItem.DaysRemaining))
                componentItem.ProjectedDate = dtNew.ToShortDateString
            End If
            componentsArray.Add(componentItem)
        Next
        SortComponentsArray(componentsArray, nSortBy, nSortOrder)
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function
    ''' <summary>
    ''' Loads the aircraft's unshelved, non-assembly items with a reduced field set. The document,
    ''' flag, author and EnteredOn columns are not read, so those properties keep their defaults.
    ''' The SQL has no ORDER BY and nothing re-sorts, so the order is whatever the database returns.
    ''' No due calculation is done.
    ''' </summary>
    Public Function LoadComponentsForWorkCard(ByVal nAircraftID As Integer, ByRef componentsArray As ArrayList) As Boolean
        Dim bRetCode As Boolean = False

        m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID

        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If
        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(row("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)

            componentsArray.Add(componentItem)
        Next
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function

    ''' <summary>
    ''' Detail-report variant with the same filters and sorting as LoadComponentsForReport. It
    ''' computes NextDue for every unit-tracked item, blanks it for on-condition items and ensures
    ''' NextDue is never empty. ProjectedDate falls back to DueDate only; this loader has no
    ''' today-plus-DaysRemaining projection.
    ''' </summary>
    Public Function LoadComponentsForDetailReport(ByVal nAircraftID As Integer, ByRef componentsArray As ArrayList, ByVal nTabNumber As Integer, ByVal nSortBy As Integer, ByVal nSortOrder As Integer, Optional bFlightStatusItemsOnly As Boolean = False) As Boolean
        Dim bRetCode As Boolean = False
        Dim sSortOrder As String = ""
        Dim sSortBy As String = ""

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC"
        Else
            sSortOrder = "DESC"
        End If
        m_nSortOrder = nSortOrder

        ' ORDER BY mapping identical to the other report loaders; the computed date columns are
        ' sorted later in memory.
        If nSortBy = _ReportColumns.Description Then
            sSortBy = "Order By Description"
        ElseIf nSortBy = _ReportColumns.ItemType Then
            sSortBy = "Order By ItemType"
        ElseIf nSortBy = _ReportColumns.ATA Then
            sSortBy = "Order By ATA"
        ElseIf nSortBy = _ReportColumns.PartNum Then
            sSortBy = "Order By AssyPartNum"
        ElseIf nSortBy = _ReportColumns.SerialNum Then
            sSortBy = "Order By SerialNum"
        ElseIf nSortBy = _ReportColumns.TrackBy Then
            sSortBy = "Order By TrackBY"
        ElseIf nSortBy = _ReportColumns.DueDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.ProjectedDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.Location Then
            sSortBy = "Order By Location"
        ElseIf nSortBy = _ReportColumns.Notes Then
            sSortBy = "Order By Notes"
        ElseIf nSortBy = _ReportColumns.ItemIndex Then
            sSortBy = "Order By ItemIndex"
        Else
            sSortBy = "Order by Description"
        End If

        If nTabNumber = -1 Then
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        End If

        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If

        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(row("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(row("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(row("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(row("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(row("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(row("DocName5"), "")
            componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
            componentItem.EnteredOn = CDate(row("EnteredOn"))

            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)

            ' Raw codes 0, 1, 2 and 4 (hours, cycles, RIN, landings) get a computed NextDue here.
            ' Date-tracked items (3) and unknown codes keep NextDue empty here, and it becomes "0"
            ' below unless IsItemDue sets it.
            If componentItem.TrackBy = 0 Or componentItem.TrackBy = 1 Or componentItem.TrackBy = 4 Or componentItem.TrackBy = 2 Then
                Dim dNextDueTime As Double = NullSafeDouble(componentItem.InstalledAtHours, 0) + NullSafeDouble(componentItem.LifeOfPart, 0) - NullSafeDouble(componentItem.TOPAtInstall, 0)
                ' With LifeOfPart at 0 the sum is discarded. For example, installed at 500 with
                ' TOP 0 and no life reports 0, not 500.
                If NullSafeDouble(componentItem.LifeOfPart, 0) = 0 Then dNextDueTime = 0
                ' Landings are shown without decimals, so 500 + 250 gives "750". The other units
                ' use two decimals, so RIN 12.5 + 10 gives "22.50".
                If componentItem.TrackBy = 4 Then 'Landings should have integer vals for next due
                    componentItem.NextDue = String.Format("{0:N0}", dNextDueTime)
                Else
                    componentItem.NextDue = String.Format("{0:N2}", dNextDueTime)
                End If
            End If

            ZalvoNia.IsItemDue(componentItem, 30, False)
            ' On-condition items are cleared after IsItemDue has run. The next check then turns
            ' any empty NextDue into "0", so the report never receives an empty string in this
            ' field.
            If componentItem.IsOnConditionItem Then
                componentItem.NextDue = ""
            End If
            If String.IsNullOrEmpty(componentItem.NextDue) Then
                componentItem.NextDue = "0"
            End If
            ' Only an empty ProjectedDate is replaced, so a stored projected date takes precedence
            ' over DueDate.
            If (Not String.IsNullOrEmpty(componentItem.DueDate)) And (String.IsNullOrEmpty(componentItem.ProjectedDate)) Then
                componentItem.ProjectedDate = componentItem.DueDate
            End If

            If bFlightStatusItemsOnly Then
                If componentItem.IsFlightStatusItem = True Then
                    componentsArray.Add(componentItem)
                End If
            Else
                componentsArray.Add(componentItem)
            End If
        Next
        SortComponentsArray(componentsArray, nSortBy, nSortOrder)
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function
    ''' <summary>
    ''' On-condition report. The SQL keeps only IsOnConditionItem rows that are unshelved and
    ''' non-assembly. Each item then gets the same IsItemDue call, ProjectedDate projection and
    ''' in-memory sort as LoadComponentsForReport, with no further filter.
    ''' </summary>
    Public Function LoadOCComponentsForReport(ByVal nAircraftID As Integer, ByRef componentsArray As ArrayList, ByVal nTabNumber As Integer, ByVal nSortBy As Integer, ByVal nSortOrder As Integer) As Boolean
        Dim bRetCode As Boolean = False
        Dim sSortOrder As String = ""
        Dim sSortBy As String = ""

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC"
        Else
            sSortOrder = "DESC"
        End If
        m_nSortOrder = nSortOrder

        ' Column-to-ORDER BY mapping shared with the other report loaders.
        If nSortBy = _ReportColumns.Description Then
            sSortBy = "Order By Description"
        ElseIf nSortBy = _ReportColumns.ItemType Then
            sSortBy = "Order By ItemType"
        ElseIf nSortBy = _ReportColumns.ATA Then
            sSortBy = "Order By ATA"
        ElseIf nSortBy = _ReportColumns.PartNum Then
            sSortBy = "Order By AssyPartNum"
        ElseIf nSortBy = _ReportColumns.SerialNum Then
            sSortBy = "Order By SerialNum"
        ElseIf nSortBy = _ReportColumns.TrackBy Then
            sSortBy = "Order By TrackBY"
        ElseIf nSortBy = _ReportColumns.DueDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.ProjectedDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.Location Then
            sSortBy = "Order By Location"
        ElseIf nSortBy = _ReportColumns.Notes Then
            sSortBy = "Order By Notes"
        ElseIf nSortBy = _ReportColumns.ItemIndex Then
            sSortBy = "Order By ItemIndex"
        Else
            sSortBy = "Order by Description"
        End If

        If nTabNumber = -1 Then
            m_sSQLCmd = "select * from Components where IsOnConditionItem=True and Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        Else
            m_sSQLCmd = "select * from Components where IsOnConditionItem=True and Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        End If

        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If

        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(row("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(row("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(row("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(row("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(row("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(row("DocName5"), "")
            componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
            componentItem.EnteredOn = CDate(row("EnteredOn"))
            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)
            ZalvoNia.IsItemDue(componentItem, 30, False)
            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                Dim dtNew As Date = Now
                dtNew = dtNew.AddDays(CInt(componentItem.DaysRemaining))
                componentItem.ProjectedDate = dtNew.ToShortDateString
            End If

            componentsArray.Add(componentItem)
        Next
        SortComponentsArray(componentsArray, nSortBy, nSortOrder)
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function
    ''' <summary>
    ''' Builds the forecast list: items for which ZalvoNia.IsItemDue returns non-zero within
    ''' nForecastDays, excluding on-condition items, and optionally only flight-status items. Unlike
    ''' the other report loaders it does not call SortComponentsArray, so the SQL ORDER BY is final,
    ''' and DueDT or ProjectedDT requests come back sorted by Description. It returns True whenever
    ''' the query found rows, even if none are due.
    ''' </summary>
    Public Function LoadComponentsForDueReport(ByVal nAircraftID As Integer, _
                                               ByVal nForecastDays As Integer, _
                                               ByRef componentsArray As ArrayList, _
                                               ByVal nTabNumber As Integer, _
                                               ByVal nSortBy As Integer, _
                                               ByVal nSortOrder As Integer, _
                                               Optional ByVal bFlightStatusItemsOnly As Boolean = False) As Boolean
        Dim bRetCode As Boolean = False
        Dim sSortOrder As String = ""
        Dim sSortBy As String = ""

        If nSortOrder = K_SORT_ORDER_ASCENDING Then
            sSortOrder = "ASC"
        Else
            sSortOrder = "DESC"
        End If
        m_nSortOrder = nSortOrder

        ' DueDT and ProjectedDT map to Description here, and with no in-memory sort afterwards,
        ' that is the order returned.
        If nSortBy = _ReportColumns.Description Then
            sSortBy = "Order By Description"
        ElseIf nSortBy = _ReportColumns.ItemType Then
            sSortBy = "Order By ItemType"
        ElseIf nSortBy = _ReportColumns.ATA Then
            sSortBy = "Order By ATA"
        ElseIf nSortBy = _ReportColumns.PartNum Then
            sSortBy = "Order By AssyPartNum"
        ElseIf nSortBy = _ReportColumns.SerialNum Then
            sSortBy = "Order By SerialNum"
        ElseIf nSortBy = _ReportColumns.TrackBy Then
            sSortBy = "Order By TrackBY"
        ElseIf nSortBy = _ReportColumns.DueDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.ProjectedDT Then
            sSortBy = "Order by Description"
        ElseIf nSortBy = _ReportColumns.Location Then
            sSortBy = "Order By Location"
        ElseIf nSortBy = _ReportColumns.Notes Then
            sSortBy = "Order By Notes"
        ElseIf nSortBy = _ReportColumns.ItemIndex Then
            sSortBy = "Order By ItemIndex"
        Else
            sSortBy = "Order by Description"
        End If

        If nTabNumber = -1 Then
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        Else
            m_sSQLCmd = "select * from Components where Deleted=False and IsShelved=False and IsAssemblyItem=False and TabNumber = " & nTabNumber & " and AircraftID = " & nAircraftID & " " & sSortBy & " " & sSortOrder
        End If

        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim sTmp As String = m_sSQLCmd
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        Dim objDS As DataSet
        objDS = New DataSet
        da.Fill(objDS, "Components")
        cn.Close()
        cn.Dispose()
        cn = Nothing

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If

        Dim objReg As New Registration
        bRetCode = True
        Dim row As DataRow = objDS.Tables("Components").Rows(0)
        For Each row In objDS.Tables("Components").Rows
            Dim componentItem As New ACComponent
            componentItem = New ACComponent
            componentItem.ComponentID = NullSafeInteger(row("ID"), -1)
            componentItem.Desc = NullSafeString(row("Description"), "")
            componentItem.TabNumber = NullSafeInteger(row("TabNumber"), -1)
            componentItem.ItemIndex = NullSafeInteger(row("ItemIndex"), -1)
            componentItem.ItemType = NullSafeInteger(row("ItemType"), -1)
            componentItem.AssyPartNum = NullSafeString(row("AssyPartNum"), "")
            componentItem.SerialNum = NullSafeString(row("SerialNum"), "")
            componentItem.ATA = NullSafeString(row("ATA"), "")
            componentItem.IRN = NullSafeString(row("IRN"), "")
            componentItem.Location = NullSafeString(row("Location"), "")
            componentItem.TrackBy = NullSafeInteger(row("TrackBy"), -1)
            componentItem.AccumUsage = NullSafeString(row("AccumUsage"), "")
            componentItem.SinceNewHours = NullSafeString(row("SinceNewHours"), "")
            componentItem.SinceOHHours = NullSafeString(row("SinceOHHours"), "")
            componentItem.InstalledAtHours = NullSafeString(row("InstalledAtHours"), "")
            componentItem.TOPAtInstall = NullSafeString(row("TOPATInstall"), "")
            componentItem.LifeOfPart = NullSafeString(row("LifeOfPart"), "")
            componentItem.ProjectedDate = NullSafeString(row("ProjectedDate"), "")
            componentItem.DueDate = NullSafeString(row("DueDate"), "")
            componentItem.CompliedViaReplacement = NullSafeBoolean(row("CompliedViaReplacement"))
            componentItem.CompliedViaOH = NullSafeBoolean(row("CompliedViaOH"))
            componentItem.DateInstalled = NullSafeString(row("DateInstalled"), "")
            componentItem.TaskNotes = NullSafeString(row("TaskNotes"), "")
            componentItem.Notes = NullSafeString(row("Notes"), "")
            componentItem.DocDesc1 = NullSafeString(row("DocDesc1"), "")
            componentItem.DocName1 = NullSafeString(row("DocName1"), "")
            componentItem.DocDesc2 = NullSafeString(row("DocDesc2"), "")
            componentItem.DocName2 = NullSafeString(row("DocName2"), "")
            componentItem.DocDesc3 = NullSafeString(row("DocDesc3"), "")
            componentItem.DocName3 = NullSafeString(row("DocName3"), "")
            componentItem.DocDesc4 = NullSafeString(row("DocDesc4"), "")
            componentItem.DocName4 = NullSafeString(row("DocName4"), "")
            componentItem.DocDesc5 = NullSafeString(row("DocDesc5"), "")
            componentItem.DocName5 = NullSafeString(row("DocName5"), "")
            componentItem.IsShelved = NullSafeBoolean(row("IsShelved"))
            componentItem.IsFlightStatusItem = NullSafeBoolean(row("IsFlightStatusItem"))
            componentItem.IsOnConditionItem = NullSafeBoolean(row("IsOnConditionItem"))
            componentItem.EnteredBy = NullSafeString(row("EnteredBy"), "")
            componentItem.EnteredOn = CDate(row("EnteredOn"))
            If componentItem.ItemType <> _ItemType.Component Then
                componentItem.TOPAtInstall = "0" 'This value only used for components in Flight Status
            End If

            componentItem.Desc = objReg.Decrypt(componentItem.Desc)

            ' Both branches do the same work. The flight-status branch requires IsFlightStatusItem
            ' first, so other items skip the IsItemDue call entirely.
            If bFlightStatusItemsOnly Then
                If componentItem.IsFlightStatusItem Then
                    ' The due test uses the caller's forecast window and runs before the
                    ' on-condition test, so on-condition items are still evaluated before they are
                    ' dropped.
                    If ZalvoNia.IsItemDue(componentItem, nForecastDays, False) <> 0 Then 'ItemDue
                        ''Set the Projected or Date.
                        If String.IsNullOrEmpty(componentItem.DueDate) Then
                            If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                                ' Here DaysRemaining goes to AddDays unrounded. For example, 10.6
                                ' days from 09:00 lands at about 23:24 ten days later.
                                ' ToShortDateString then keeps only the date.
                                Dim dtDue As Date = DateAndTime.Now.AddDays(componentItem.DaysRemaining)
                                componentItem.ProjectedDate = dtDue.ToShortDateString
                            End If
                        Else
                            ' When a DueDate exists it replaces ProjectedDate, even a stored one.
                            ' The other report loaders do the reverse and keep a stored
                            ' ProjectedDate.
                            componentItem.ProjectedDate = componentItem.DueDate
                        End If
                        If Not componentItem.IsOnConditionItem Then
                            componentsArray.Add(componentItem)
                        End If
                    End If
                End If
            Else 'Not Flight status Items Only
                If ZalvoNia.IsItemDue(componentItem, nForecastDays, False) <> 0 Then 'ItemDue
                    ''Set the Projected or Date.
                    If String.IsNullOrEmpty(componentItem.DueDate) Then
                        If String.IsNullOrEmpty(componentItem.ProjectedDate) Then
                            Dim dtDue As Date = DateAndTime.Now.AddDays(componentItem.DaysRemaining)
                            componentItem.ProjectedDate = dtDue.ToShortDateString
                        End If
                    Else
                        componentItem.ProjectedDate = componentItem.DueDate
                    End If
                    If Not componentItem.IsOnConditionItem Then
                        componentsArray.Add(componentItem)
                    End If
                End If
            End If
        Next
        objDS.Dispose()
        objDS = Nothing

        Return bRetCode
    End Function
    ''' <summary>
    ''' Soft delete: the row stays in Components with Deleted=True, which every SELECT in this class
    ''' excludes, and ItemIndex is reset to 0. The method returns True even if no row had that ID.
    ''' Only a command failure yields False, after a critical message box. The connection is opened
    ''' outside the Try, so an open failure propagates to the caller.
    ''' </summary>
    Public Function DeleteComponent(ByVal nComponentID As Integer) As Boolean
        Dim bRetCode As Boolean = True

        Dim cn As New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand
        Dim strCmd As String = "Update Components Set Deleted=True, ItemIndex=0 where ID = " & nComponentID
        Try
            With cmd
                .Connection = cn
                .CommandText = strCmd
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            bRetCode = False
            MsgBox(ex.Message, vbCritical)
        Finally
            cn.Close()
        End Try
       
        Return bRetCode
    End Function
    ''' <summary>
    ''' Soft-deletes every component of the aircraft in the primary database, including shelved and
    ''' assembly rows.
    ''' </summary>
    Public Function DeleteComponentsForAircraft(ByVal nAircraftID As Integer) As Boolean
        Dim bRetCode As Boolean = True

        Dim cn As New OleDb.OleDbConnection(ZalvoNia.m_PrimaryConnStr)
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand
        ' Matches on AircraftID alone and reports True even when the aircraft had no components.
        ' As in DeleteComponent, ItemIndex on each row is reset to 0.
        Dim strCmd As String = "Update Components set Deleted=True, ItemIndex=0 where AircraftID = " & nAircraftID
        Try
            With cmd
                .Connection = cn
                .CommandText = strCmd
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            bRetCode = False
            MsgBox(ex.Message, vbCritical)
        Finally
            cn.Close()
        End Try
        Return bRetCode
    End Function

    ''' <summary>
    ''' Inserts one new row into the work database, or the primary one when bConnectToPrimaryDB is
    ''' True. ValidateComponent runs first and rewrites string fields of updComponent in place; an
    ''' empty Desc returns False without touching the database. The database supplies the ID.
    ''' IsShelved is inserted as False and Added as True whatever the object says. IsAssemblyItem
    ''' and the assembly fields are not written at all.
    ''' </summary>
    Public Function AddComponent(ByVal updComponent As ACComponent, Optional ByVal bConnectToPrimaryDB As Boolean = False) As Boolean
        Dim bRetCode As Boolean = True
        Dim dtProjDateToday As Date

        Dim bLoadRecs As Boolean = True

        dtProjDateToday = New Date
        dtProjDateToday = Now


        If Not ValidateComponent(updComponent) Then
            Return False
        End If

        Dim objReg As New Registration
        Dim sDesc As String

        ' The encrypted form goes only into the parameter. updComponent.Desc keeps its readable
        ' text.
        sDesc = objReg.Encrypt(updComponent.Desc)

        ' The changed-record flag and title bar are updated before the insert is attempted, so
        ' they show a change even when the insert fails.
        ZalvoNia.m_bRecordChanged = True
        ZalvoNia.SetTitleBarText(ZalvoNia.m_bRecordChanged)

        Dim cn As OleDb.OleDbConnection = Nothing
        If bConnectToPrimaryDB Then
            cn = New OleDb.OleDbConnection(ZalvoNia.m_PrimaryConnStr)
        Else
            cn = New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        End If

        ' This runs after validation and before binding, so the TOPAtInstall parameter receives
        ' "0" for every non-Component type.
        If updComponent.ItemType <> _ItemType.Component Then
            updComponent.TOPAtInstall = "0" 'This value only used for components in Flight Status
        End If

        cn.Open()
        ' OleDb binds ? placeholders by position, not by the names given to AddWithValue. The 41
        ' parameters below must be added in exactly this column order; adding a column means
        ' adding its parameter at the same position.
        Dim strSQL As String = "insert into Components " & _
                            "(AircraftID,TabNumber,ItemType,ItemIndex,Description,AssyPartNum,SerialNum,ATA,IRN" & _
                            ",Location,TrackBy,AccumUsage,SinceNewHours,SinceOHHours,InstalledAtHours,TOPAtInstall,LifeOfPart,ProjectedDate" & _
                            ",DueDate,CompliedViaReplacement,CompliedViaOH,DateInstalled,TaskNotes,Notes,DocDesc1,DocName1,DocDesc2,DocName2" & _
                            ",DocDesc3,DocName3,DocDesc4,DocName4,DocDesc5,DocName5,IsShelved,IsFlightStatusItem,IsOnConditionItem,HighlightItem,EnteredBy,EnteredOn,Added) " & _
                            "Values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                            ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                            ",?,?,?,?,?,?,?,?,?,?,?)"
        Dim cmd As New OleDb.OleDbCommand
        With cmd
            .Connection = cn
            .Parameters.AddWithValue("AircraftID", updComponent.AircraftID)
            .Parameters.AddWithValue("TabNumber", updComponent.TabNumber)
            .Parameters.AddWithValue("ItemType", updComponent.ItemType)
            .Parameters.AddWithValue("ItemIndex", updComponent.ItemIndex)
            .Parameters.AddWithValue("Description", sDesc)
            .Parameters.AddWithValue("AssyPartNum", updComponent.AssyPartNum)
            .Parameters.AddWithValue("SerialNum", updComponent.SerialNum)
            .Parameters.AddWithValue("ATA", updComponent.ATA)
            .Parameters.AddWithValue("IRN", updComponent.IRN)
            .Parameters.AddWithValue("Location", updComponent.Location)
            .Parameters.AddWithValue("TrackBy", updComponent.TrackBy)
            .Parameters.AddWithValue("AccumUsage", updComponent.AccumUsage)
            .Parameters.AddWithValue("SinceNewHours", updComponent.SinceNewHours)
            .Parameters.AddWithValue("SinceOHHours", updComponent.SinceOHHours)
            .Parameters.AddWithValue("InstalledAtHours", updComponent.InstalledAtHours)
            .Parameters.AddWithValue("TOPAtInstall", updComponent.TOPAtInstall)
            .Parameters.AddWithValue("LifeOfPart", updComponent.LifeOfPart)
            .Parameters.AddWithValue("ProjectedDate", updComponent.ProjectedDate)
            .Parameters.AddWithValue("DueDate", updComponent.DueDate)
            .Parameters.AddWithValue("CompliedViaReplacement", updComponent.CompliedViaReplacement)
            .Parameters.AddWithValue("CompliedViaOH", updComponent.CompliedViaOH)
            .Parameters.AddWithValue("DateInstalled", updComponent.DateInstalled)
            .Parameters.AddWithValue("TaskNotes", updComponent.TaskNotes)
            .Parameters.AddWithValue("Notes", updComponent.Notes)
            .Parameters.AddWithValue("DocDesc1", updComponent.DocDesc1)
            .Parameters.AddWithValue("DocName1", updComponent.DocName1)
            .Parameters.AddWithValue("DocDesc2", updComponent.DocDesc2)
            .Parameters.AddWithValue("DocName2", updComponent.DocName2)
            .Parameters.AddWithValue("DocDesc3", updComponent.DocDesc3)
            .Parameters.AddWithValue("DocName3", updComponent.DocName3)
            .Parameters.AddWithValue("DocDesc4", updComponent.DocDesc4)
            .Parameters.AddWithValue("DocName4", updComponent.DocName4)
            .Parameters.AddWithValue("DocDesc5", updComponent.DocDesc5)
            .Parameters.AddWithValue("DocName5", updComponent.DocName5)
            ' New rows are always inserted unshelved. Shelving is a separate UPDATE through
            ' MoveComponentToShelf2 or MoveAssemblyItemToShelf.
            .Parameters.AddWithValue("IsShelved", False)
            .Parameters.AddWithValue("IsFlightStatusItem", updComponent.IsFlightStatusItem)
            .Parameters.AddWithValue("IsOnConditionItem", updComponent.IsOnConditionItem)
            .Parameters.AddWithValue("HighlightItem", updComponent.HighLightItem)
            .Parameters.AddWithValue("EnteredBy", updComponent.EnteredBy)
            ' EnteredOn is sent as a culture-formatted short date string for the database to
            ' convert, so any time of day is dropped.
            .Parameters.AddWithValue("EnteredOn", updComponent.EnteredOn.ToShortDateString)
            .Parameters.AddWithValue("Added", True)

            .CommandText = strSQL
            Try
                ' On failure a message box is shown and False is returned. The Finally closes the
                ' connection in both outcomes.
                .ExecuteNonQuery()
            Catch ex As Exception
                bRetCode = False
                MsgBox(ex.Message, vbCritical)
            Finally
                cn.Close()
            End Try
        End With
        Return bRetCode
    End Function

    ''' <summary>
    ''' Serialises the selected component as one Components element into a writer owned by the
    ''' caller, then marks its row shelved in the work database. The caller must have started the
    ''' XML document and is responsible for ending and closing it; this method writes only the
    ''' element. It returns True whatever happens in MoveComponentToShelf2, whose result is
    ''' discarded.
    ''' </summary>
    Public Function MoveComponentToShelf(ByVal writer As XmlWriter, ByVal SelComponent As ACComponent) As Boolean
        Dim bRetCode As Boolean = True

        writer.WriteStartElement("Components")
        ' ID is written as an empty element, and AircraftID is not written, so the XML copy
        ' identifies the item only by its field values.
        writer.WriteStartElement("ID")
        writer.WriteEndElement()
        writer.WriteStartElement("TabNumber")
        ' Integer, Boolean, Double and Date values reach WriteString through Visual Basic's
        ' implicit conversion to String. Booleans appear as "True" or "False", and numbers and
        ' dates follow the current culture.
        writer.WriteString(SelComponent.TabNumber)
        writer.WriteEndElement()
        writer.WriteStartElement("ItemIndex")
        writer.WriteString(SelComponent.ItemIndex)
        writer.WriteEndElement()
        writer.WriteStartElement("ItemType")
        writer.WriteString(SelComponent.ItemType)
        writer.WriteEndElement()
        writer.WriteStartElement("Description")
        ' Desc is written as held in memory, which is the decrypted text when the object came from
        ' one of this class's loaders.
        writer.WriteString(SelComponent.Desc)
        writer.WriteEndElement()
        writer.WriteStartElement("AssyPartNum")
        writer.WriteString(SelComponent.AssyPartNum)
        writer.WriteEndElement()
        writer.WriteStartElement("SerialNum")
        writer.WriteString(SelComponent.SerialNum)
        writer.WriteEndElement()
        writer.WriteStartElement("ATA")
        writer.WriteString(SelComponent.ATA)
        writer.WriteEndElement()
        writer.WriteStartElement("Location")
        writer.WriteString(SelComponent.Location)
        writer.WriteEndElement()
        writer.WriteStartElement("TrackBy")
        writer.WriteString(SelComponent.TrackBy)
        writer.WriteEndElement()
        writer.WriteStartElement("AccumUsage")
        writer.WriteString(SelComponent.AccumUsage)
        writer.WriteEndElement()
        writer.WriteStartElement("SinceNewHours")
        writer.WriteString(SelComponent.SinceNewHours)
        writer.WriteEndElement()
        writer.WriteStartElement("SinceOHHours")
        writer.WriteString(SelComponent.SinceOHHours)
        writer.WriteEndElement()
        writer.WriteStartElement("InstalledAtHours")
        writer.WriteString(SelComponent.InstalledAtHours)
        writer.WriteEndElement()
        writer.WriteStartElement("TOPAtInstall")
        writer.WriteString(SelComponent.TOPAtInstall)
        writer.WriteEndElement()
        writer.WriteStartElement("LifeOfPart")
        writer.WriteString(SelComponent.LifeOfPart)
        writer.WriteEndElement()
        writer.WriteStartElement("ProjectedDate")
        writer.WriteString(SelComponent.ProjectedDate)
        writer.WriteEndElement()
        writer.WriteStartElement("DueDate")
        writer.WriteString(SelComponent.DueDate)
        writer.WriteEndElement()
        writer.WriteStartElement("CompliedViaReplacement")
        writer.WriteString(SelComponent.CompliedViaReplacement)
        writer.WriteEndElement()
        writer.WriteStartElement("CompliedViaOH")
        writer.WriteString(SelComponent.CompliedViaOH)
        writer.WriteEndElement()
        writer.WriteStartElement("DateInstalled")
        writer.WriteString(SelComponent.DateInstalled)
        writer.WriteEndElement()
        writer.WriteStartElement("Notes")
        writer.WriteString(SelComponent.Notes)
        writer.WriteEndElement()
        writer.WriteStartElement("TaskNotes")
        writer.WriteString(SelComponent.TaskNotes)
        writer.WriteEndElement()
        writer.WriteStartElement("IsShelved")
        writer.WriteString(SelComponent.IsShelved)
        writer.WriteEndElement()
        writer.WriteStartElement("IsAssemblyItem")
        writer.WriteString(SelComponent.IsAssemblyItem)
        writer.WriteEndElement()
        writer.WriteStartElement("IsFlightStatusItem")
        writer.WriteString(SelComponent.IsFlightStatusItem)
        writer.WriteEndElement()
        writer.WriteStartElement("IsOnConditionItem")
        writer.WriteString(SelComponent.IsOnConditionItem)
        writer.WriteEndElement()
        writer.WriteStartElement("EnteredBy")
        writer.WriteString(SelComponent.EnteredBy)
        writer.WriteEndElement()
        writer.WriteStartElement("EnteredOn")
        writer.WriteString(SelComponent.EnteredOn)
        writer.WriteEndElement()
        writer.WriteStartElement("SignOffBy")
        writer.WriteString(SelComponent.SignOffBy)
        writer.WriteEndElement()
        writer.WriteStartElement("SignOffCertNum")
        writer.WriteString(SelComponent.SignOffCertNum)
        writer.WriteEndElement()
        writer.WriteStartElement("SignOffDate")
        writer.WriteString(SelComponent.SignOffDate)
        writer.WriteEndElement()
        writer.WriteStartElement("HighlightItem")
        writer.WriteString(SelComponent.HighLightItem)
        writer.WriteEndElement()
        writer.WriteStartElement("AssemblySerialNum")
        writer.WriteString(SelComponent.AssemblySerialNum)
        writer.WriteEndElement()
        writer.WriteStartElement("AssemblyMfg")
        writer.WriteString(SelComponent.AssemblyMfg)
        writer.WriteEndElement()
        writer.WriteStartElement("AssemblyModel")
        writer.WriteString(SelComponent.AssemblyModel)
        writer.WriteEndElement()
        writer.WriteStartElement("AssemblyHours")
        writer.WriteString(SelComponent.AssemblyHours)
        writer.WriteEndElement()
        writer.WriteStartElement("AssemblyCycles")
        writer.WriteString(SelComponent.AssemblyCycles)
        writer.WriteEndElement()
        writer.WriteStartElement("DocDesc1")
        writer.WriteString(SelComponent.DocDesc1)
        writer.WriteEndElement()
        writer.WriteStartElement("DocName1")
        writer.WriteString(SelComponent.DocName1)
        writer.WriteEndElement()
        writer.WriteStartElement("DocDesc2")
        writer.WriteString(SelComponent.DocDesc2)
        writer.WriteEndElement()
        writer.WriteStartElement("DocName2")
        writer.WriteString(SelComponent.DocName2)
        writer.WriteEndElement()
        writer.WriteStartElement("DocDesc3")
        writer.WriteString(SelComponent.DocDesc3)
        writer.WriteEndElement()
        writer.WriteStartElement("DocName3")
        writer.WriteString(SelComponent.DocName3)
        writer.WriteEndElement()
        writer.WriteStartElement("DocDesc4")
        writer.WriteString(SelComponent.DocDesc4)
        writer.WriteEndElement()
        writer.WriteStartElement("DocName4")
        writer.WriteString(SelComponent.DocName4)
        writer.WriteEndElement()
        writer.WriteStartElement("DocDesc5")
        writer.WriteString(SelComponent.DocDesc5)
        writer.WriteEndElement()
        writer.WriteStartElement("DocName5")
        writer.WriteString(SelComponent.DocName5)
        writer.WriteEndElement()
        writer.WriteStartElement("IRN")
        writer.WriteString(SelComponent.IRN)
        writer.WriteEndElement()

        ' Closes the Components element opened at the start. Every child above is opened and
        ' closed in pairs, so the writer returns to the depth it had on entry.
        writer.WriteEndElement() 'Components

        ' The database update runs only after the XML element is complete. An exception while
        ' writing leaves the row unshelved.
        MoveComponentToShelf2(SelComponent.ComponentID, SelComponent)

        Return bRetCode
    End Function
    ''' <summary>
    ''' Sets IsShelved=True on a non-deleted row and changes nothing else. TabNumber, ItemIndex and
    ''' all other values stay as they were for a later restore. It returns True even if no row
    ''' matched.
    ''' </summary>
    Public Function MoveComponentToShelf2(ByVal nComponentID As Integer, _
                                          ByVal updComponent As ACComponent) As Boolean
        Dim bRetCode As Boolean = True
        Dim cn As New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand
        Dim strCmd As String = "Update Components Set IsShelved=True where Deleted=False and ID = " & nComponentID

        Try
            With cmd
                .Connection = cn
                .CommandText = strCmd
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            bRetCode = False
            MsgBox(ex.Message, vbCritical)
        Finally
            cn.Close()
        End Try
        Return bRetCode
    End Function

    ''' <summary>
    ''' Turns an item into a shelved assembly item in two stores. First the Components row gets
    ''' IsShelved, IsAssemblyItem and the five assembly values. Then a ShelfComponent copy, built
    ''' from the component and those values, is appended to the assembly shelf collection and saved.
    ''' If the row update fails, False is returned and the shelf collection is never touched. The
    ''' three string arguments must not be Nothing, because Replace is called on them directly.
    ''' </summary>
    Public Function MoveAssemblyItemToShelf(ByVal component As ACComponent, ByVal sAssemblySerialNum As String, ByVal dAssemblyHours As Double, _
                                            ByVal dAssemblyCycles As Double, ByVal sAssemblyMfg As String, ByVal sAssemblyModel As String) As Boolean
        Dim bRetCode As Boolean = True

        sAssemblySerialNum = sAssemblySerialNum.Replace("'", "´")
        sAssemblyMfg = sAssemblyMfg.Replace("'", "´")
        sAssemblyModel = sAssemblyModel.Replace("'", "´")

        Dim cn As New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand
        ' The row ID is concatenated from an Integer. The assembly values go through ?
        ' placeholders, added below in the same order as in the SET list.
        Dim strCmd As String = "Update Components Set IsShelved=True, IsAssemblyItem=True" & _
                                ", AssemblySerialNum=?" & _
                                ",AssemblyHours=?" & _
                                ",AssemblyCycles=?" & _
                                ",AssemblyMfg=?" & _
                                ",AssemblyModel=?" & _
                                " where Deleted=False and ID = " & component.ComponentID
        Try
            With cmd
                .Connection = cn
                .CommandText = strCmd
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("AssemblySerialNum", sAssemblySerialNum)
                .Parameters.AddWithValue("AssemblyHours", dAssemblyHours)
                .Parameters.AddWithValue("AssemblyCycles", dAssemblyCycles)
                .Parameters.AddWithValue("AssemblyMfg", sAssemblyMfg)
                .Parameters.AddWithValue("AssemblyModel", sAssemblyModel)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bRetCode = False
            ' Returning from inside the Catch still runs the Finally, so the connection is closed
            ' on this path too.
            Return bRetCode
        Finally
            cn.Close()
        End Try

        ' This changes the caller's object, so the forced value is also the TOPAtInstall copied
        ' into the shelf entry below.
        If component.ItemType <> _ItemType.Component Then
            component.TOPAtInstall = "0" 'This value only used for components in Flight Status
        End If

        Dim shelfComponents As New ShelfComponentCollection
        ' The whole assembly shelf is loaded, extended by one entry and saved back.
        shelfComponents = ShelfComponentCollection.LoadAssemblyItems
        Dim shelfComponent As New ShelfComponent
        shelfComponent.ComponentID = component.ComponentID
        ' TailNum comes from ZalvoNia.m_SelectedAircraft, not from component.AircraftID, so an
        ' aircraft must be selected when this runs.
        shelfComponent.TailNum = ZalvoNia.m_SelectedAircraft.TailNum
        shelfComponent.AssemblyMfg = NullSafeString(sAssemblyMfg, "")
        shelfComponent.AssemblyModel = NullSafeString(sAssemblyModel, "")
        shelfComponent.AssemblySerialNum = NullSafeString(sAssemblySerialNum, "")
        shelfComponent.SerialNum = component.SerialNum
        shelfComponent.AssemblyHours = dAssemblyHours
        shelfComponent.AssemblyCycles = dAssemblyCycles

        shelfComponent.SeqNum = component.SeqNum
        shelfComponent.TabNumber = component.TabNumber
        shelfComponent.ItemIndex = component.ItemIndex
        shelfComponent.ItemType = component.ItemType
        shelfComponent.Desc = component.Desc
        shelfComponent.AssyPartNum = component.AssyPartNum
        shelfComponent.SerialNum = component.SerialNum
        shelfComponent.ATA = component.ATA
        shelfComponent.Location = component.Location
        shelfComponent.TrackBy = component.TrackBy
        shelfComponent.AccumUsage = component.AccumUsage
        shelfComponent.SinceNewHours = component.SinceNewHours
        shelfComponent.SinceOHHours = component.SinceOHHours
        shelfComponent.InstalledAtHours = component.InstalledAtHours
        shelfComponent.TOPAtInstall = component.TOPAtInstall
        shelfComponent.LifeOfPart = component.LifeOfPart
        shelfComponent.ProjectedDate = component.ProjectedDate
        shelfComponent.DueDate = component.DueDate
        shelfComponent.CompliedViaReplacement = component.CompliedViaReplacement
        shelfComponent.CompliedViaOH = component.CompliedViaOH
        shelfComponent.DateInstalled = component.DateInstalled
        shelfComponent.Notes = component.Notes
        shelfComponent.TaskNotes = component.TaskNotes
        ' The shelf entry's flags are set explicitly rather than copied, because the in-memory
        ' component still carries its pre-shelving values.
        shelfComponent.IsShelved = True
        shelfComponent.IsAssemblyItem = True
        shelfComponent.IsFlightStatusItem = component.IsFlightStatusItem
        shelfComponent.IsOnConditionItem = component.IsOnConditionItem
        shelfComponent.EnteredBy = component.EnteredBy
        shelfComponent.EnteredOn = component.EnteredOn
        shelfComponent.SignOffBy = component.SignOffBy
        shelfComponent.SignOffCertNum = component.SignOffCertNum
        shelfComponent.SignOffDate = component.SignOffDate
        shelfComponent.HighLightItem = component.HighLightItem
        shelfComponent.DocDesc1 = component.DocDesc1
        shelfComponent.DocName1 = component.DocName1
        shelfComponent.DocDesc2 = component.DocDesc2
        shelfComponent.DocName2 = component.DocName2
        shelfComponent.DocDesc3 = component.DocDesc3
        shelfComponent.DocName3 = component.DocName3
        shelfComponent.DocDesc4 = component.DocDesc4
        shelfComponent.DocName4 = component.DocName4
        shelfComponent.DocDesc5 = component.DocDesc5
        shelfComponent.DocName5 = component.DocName5
        shelfComponent.IRN = component.IRN

        shelfComponents.Add(shelfComponent)
        shelfComponents.SaveAssemblyItems()

      
        Return bRetCode
    End Function
    ''' <summary>
    ''' Returns a shelved ordinary item to service by clearing IsShelved and moving it to
    ''' nTabNumber. Assembly items and deleted rows are excluded in SQL; for them the update matches
    ''' nothing, and the method still returns True.
    ''' </summary>
    Public Function RestoreComponentFromShelf(ByVal nComponentID As Integer, ByVal nTabNumber As Integer) As Boolean
        Dim bRetCode As Boolean = True

        Dim cn As New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand
        Dim strCmd As String = "Update Components Set TabNumber=" & nTabNumber & ",IsShelved=False where Deleted=False and IsAssemblyItem=False and ID = " & nComponentID

        Try
            With cmd
                .Connection = cn
                .CommandText = strCmd
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            bRetCode = False
            MsgBox(ex.Message, vbCritical)
        Finally
            cn.Close()
        End Try
        Return bRetCode
    End Function
    ''' <summary>
    ''' Restores an assembly item from the shelf collection by inserting a brand-new Components row
    ''' for nAircraftID and nTabNumber through AddComponent in the work database; the new row gets
    ''' its own database ID. The shelf is rebuilt into newShelfComponents. Non-matching entries are
    ''' kept, and matching ones only when bLeaveItemCopyOnShelf is True. The rebuilt collection is
    ''' saved even if nothing matched.
    ''' </summary>
    Public Function RestoreAssemblyItemFromShelf(ByVal nComponentID As Integer,
                                                 ByVal nAircraftID As Integer, _
                                                 ByVal nTabNumber As Integer, _
                                                 ByVal bLeaveItemCopyOnShelf As Boolean) As Boolean
        Dim bRetCode As Boolean = True
        Dim ShelfComponents As New ShelfComponentCollection
        ShelfComponents = ShelfComponentCollection.LoadAssemblyItems

        Dim newShelfComponents As New ShelfComponentCollection
        For Each sc As ShelfComponent In ShelfComponents
            ' Every entry with this ComponentID is restored, so duplicates on the shelf produce
            ' several new rows, and bRetCode keeps only the last AddComponent result. True is
            ' returned when nothing matches.
            If sc.ComponentID = nComponentID Then
                Dim newItem As New ACComponent
                newItem.AircraftID = nAircraftID
                newItem.TabNumber = nTabNumber
                newItem.IsShelved = False
                newItem.IsAssemblyItem = False
                newItem.AccumUsage = sc.AccumUsage
                newItem.SeqNum = sc.SeqNum
                newItem.ItemIndex = sc.ItemIndex
                newItem.ItemType = sc.ItemType
                newItem.Desc = sc.Desc
                newItem.AssyPartNum = sc.AssyPartNum
                newItem.SerialNum = sc.SerialNum
                newItem.ATA = sc.ATA
                newItem.Location = sc.Location
                newItem.TrackBy = sc.TrackBy
                newItem.AccumUsage = sc.AccumUsage
                newItem.SinceNewHours = sc.SinceNewHours
                newItem.SinceOHHours = sc.SinceOHHours
                newItem.InstalledAtHours = sc.InstalledAtHours
                newItem.TOPAtInstall = sc.TOPAtInstall
                newItem.LifeOfPart = sc.LifeOfPart
                newItem.ProjectedDate = sc.ProjectedDate
                newItem.DueDate = sc.DueDate
                newItem.CompliedViaReplacement = NullSafeBoolean(sc.CompliedViaReplacement)
                newItem.CompliedViaOH = NullSafeBoolean(sc.CompliedViaOH)
                newItem.DateInstalled = sc.DateInstalled
                newItem.Notes = sc.Notes
                newItem.TaskNotes = sc.TaskNotes
                newItem.IsShelved = False
                newItem.IsAssemblyItem = False
                newItem.IsFlightStatusItem = NullSafeBoolean(sc.IsFlightStatusItem)
                newItem.IsOnConditionItem = NullSafeBoolean(sc.IsOnConditionItem)
                newItem.EnteredBy = sc.EnteredBy
                ' EnteredOn is stamped with the restore time, while EnteredBy is carried over from
                ' the shelf entry.
                newItem.EnteredOn = Date.Now
                newItem.SignOffBy = sc.SignOffBy
                newItem.SignOffCertNum = sc.SignOffCertNum
                newItem.SignOffDate = sc.SignOffDate
                newItem.HighLightItem = NullSafeBoolean(sc.HighLightItem)
                newItem.AssemblySerialNum = sc.AssemblySerialNum
                newItem.AssemblyMfg = sc.AssemblyMfg
                newItem.AssemblyModel = sc.AssemblyModel
                newItem.AssemblyHours = sc.AssemblyHours
                newItem.AssemblyCycles = sc.AssemblyCycles
                newItem.DocDesc1 = sc.DocDesc1
                newItem.DocName1 = sc.DocName1
                newItem.DocDesc2 = sc.DocDesc2
                newItem.DocName2 = sc.DocName2
                newItem.DocDesc3 = sc.DocDesc3
                newItem.DocName3 = sc.DocName3
                newItem.DocDesc4 = sc.DocDesc4
                newItem.DocName4 = sc.DocName4
                newItem.DocDesc5 = sc.DocDesc5
                newItem.DocName5 = sc.DocName5
                newItem.IRN = sc.IRN
                ' AddComponent validates newItem and may rewrite its strings. The assembly values
                ' copied above are not part of its INSERT, so the new row is an ordinary item.
                bRetCode = newItem.AddComponent(newItem)
                ' A matching entry leaves the shelf unless a copy is requested, whether or not the
                ' insert succeeded. A False from AddComponent without bLeaveItemCopyOnShelf still
                ' removes the entry from the saved collection.
                If bLeaveItemCopyOnShelf Then
                    newShelfComponents.Add(sc)
                End If
            Else
                newShelfComponents.Add(sc)
            End If
        Next
        ' The rebuilt collection, not the loaded one, is what gets saved.
        newShelfComponents.SaveAssemblyItems()
        Return bRetCode
    End Function
    ''' <summary>
    ''' Rewrites the editable columns of one non-deleted row in the work database from updComponent,
    ''' stamps it with the current user and today's date, and sets Updated=True. ValidateComponent
    ''' is not called here, so field values reach the parameters as they are. ItemIndex, AircraftID,
    ''' IsAssemblyItem, the document pairs and the assembly fields are not in the SET list and keep
    ''' their stored values.
    ''' </summary>
    Public Function UpdateComponent(ByVal nComponentID As Integer, _
                                    ByVal updComponent As ACComponent) As Boolean
        Dim bRetCode As Boolean = True
        Dim objReg As New Registration
        Dim sDesc As String

        sDesc = objReg.Encrypt(updComponent.Desc)

        If updComponent.ItemType <> _ItemType.Component Then
            updComponent.TOPAtInstall = "0" 'This value only used for components in Flight Status
        End If
        ' The record is marked changed before the update executes, so the title bar shows a change
        ' even if the statement fails.
        ZalvoNia.m_bRecordChanged = True
        ZalvoNia.SetTitleBarText(ZalvoNia.m_bRecordChanged)

        Dim cn As New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand
        With cmd
            .Connection = cn
            ' As in AddComponent, the ? markers bind by position. These 26 values, plus the four
            ' added after the author stamp, must line up with the 30 markers in the CommandText
            ' below, with ID last for the WHERE clause.
            .Parameters.AddWithValue("Description", sDesc)
            .Parameters.AddWithValue("TabNumber", updComponent.TabNumber)
            .Parameters.AddWithValue("ItemType", updComponent.ItemType)
            .Parameters.AddWithValue("AssyPartNum", updComponent.AssyPartNum)
            .Parameters.AddWithValue("SerialNum", updComponent.SerialNum)
            .Parameters.AddWithValue("ATA", updComponent.ATA)
            .Parameters.AddWithValue("IRN", updComponent.IRN)
            .Parameters.AddWithValue("Location", updComponent.Location)
            .Parameters.AddWithValue("TrackBy", updComponent.TrackBy)
            .Parameters.AddWithValue("AccumUsage", updComponent.AccumUsage)
            .Parameters.AddWithValue("SinceNewHours", updComponent.SinceNewHours)
            .Parameters.AddWithValue("SinceOHHours", updComponent.SinceOHHours)
            .Parameters.AddWithValue("InstalledAtHours", updComponent.InstalledAtHours)
            .Parameters.AddWithValue("TOPAtInstall", updComponent.TOPAtInstall)
            .Parameters.AddWithValue("LifeOfPart", updComponent.LifeOfPart)
            .Parameters.AddWithValue("ProjectedDate", updComponent.ProjectedDate)
            .Parameters.AddWithValue("DueDate", updComponent.DueDate)
            .Parameters.AddWithValue("CompliedViaReplacement", updComponent.CompliedViaReplacement)
            .Parameters.AddWithValue("CompliedViaOH", updComponent.CompliedViaOH)
            .Parameters.AddWithValue("DateInstalled", updComponent.DateInstalled)
            .Parameters.AddWithValue("TaskNotes", updComponent.TaskNotes)
            .Parameters.AddWithValue("Notes", updComponent.Notes)
            .Parameters.AddWithValue("IsShelved", updComponent.IsShelved)
            .Parameters.AddWithValue("IsFlightStatusItem", updComponent.IsFlightStatusItem)
            .Parameters.AddWithValue("IsOnConditionItem", updComponent.IsOnConditionItem)
            .Parameters.AddWithValue("HighlightItem", updComponent.HighLightItem)

            ' EnteredBy on the caller's object is overwritten with the logged-in name, or "System"
            ' when ZalvoNia.m_sUserName is empty. The row therefore records the last editor, not
            ' the original author.
            If String.IsNullOrEmpty(ZalvoNia.m_sUserName) Then
                updComponent.EnteredBy = "System"
            Else
                updComponent.EnteredBy = ZalvoNia.m_sUserName
            End If
            ' The short date string converts back to a Date, so EnteredOn becomes today at
            ' midnight on both the object and the row. EnteredOn is bound before EnteredBy because
            ' that is their order in the SET list.
            updComponent.EnteredOn = DateAndTime.Now.ToShortDateString
            .Parameters.AddWithValue("EnteredOn", updComponent.EnteredOn)
            .Parameters.AddWithValue("EnteredBy", updComponent.EnteredBy)
            .Parameters.AddWithValue("Updated", True)
            .Parameters.AddWithValue("ID", nComponentID)

            .CommandText = "Update Components Set Description=?,TabNumber=?,ItemType=?,AssyPartNum=?,SerialNum=?,ATA=?,IRN=?" & _
                ",Location=?,TrackBy=?,AccumUsage=?,SinceNewHours=?,SinceOHHours=?,InstalledAtHours=?,TOPAtInstall=?" & _
                ",LifeOfPart=?,ProjectedDate=?,DueDate=?,CompliedViaReplacement=?,CompliedViaOH=?,DateInstalled=?" & _
                ",TaskNotes=?,Notes=?,IsShelved=?,IsFlightStatusItem=?,IsOnConditionItem=?,HighlightItem=?" & _
                ",EnteredOn=?,EnteredBy=?,Updated=? where Deleted=False and ID=?"
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                bRetCode = False
                Dim sErr As String = ""
                ' The error dialog shows the readable Desc, the part number and the ID so the
                ' failing row can be identified. bRetCode becomes False, and the Finally still
                ' closes the connection.
                sErr = String.Format("{0}" & vbCrLf & vbCrLf & "Desc: [{1}]" & vbCrLf & "Part#: [{2}]" & vbCrLf & "ID: [{3}]", ex.Message, updComponent.Desc, updComponent.AssyPartNum, nComponentID)
                MessageBox.Show(sErr, "Error Updating Component", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cn.Close()
            End Try
        End With
        Return bRetCode
    End Function
    ''' <summary>
    ''' Sets ItemIndex on one row through a connection that the caller opened and keeps. The
    ''' connection is not closed on success, so several calls can share it. On failure the method
    ''' closes and disposes that connection, so the caller must not use it again after a False
    ''' result. Deleted rows are not excluded.
    ''' </summary>
    Public Function UpdateComponentItemIndex(ByVal cn As OleDb.OleDbConnection, ByVal nComponentID As Integer, ByVal nItemIndex As Integer) As Boolean
        Dim bRetCode As Boolean = True
        Dim sSQL As String = "Update [Components] Set ItemIndex=" & nItemIndex & " where ID=" & nComponentID
        Try
            Dim cmd As New OleDb.OleDbCommand(sSQL, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            bRetCode = False
            MessageBox.Show("Error during UpdateComponentItemIndex." & vbCrLf & ex.Message, "Update Error", _
             MessageBoxButtons.OK, MessageBoxIcon.Error)
            cn.Close()
            cn.Dispose()
            ' cn is passed ByVal, so setting it to Nothing clears only the local copy; the
            ' caller's variable still refers to the disposed connection.
            cn = Nothing
        End Try
        Return bRetCode
    End Function
    ''' <summary>
    ''' Returns True if any non-deleted row has IsActive=True and a Name equal to sComponentName.
    ''' The name is bound as a parameter, so quotes in it need no escaping. The argument is ByRef
    ''' but never modified. Connection and query errors propagate.
    ''' </summary>
    Public Function ComponentAlreadyExists(ByRef sComponentName As String) As Boolean
        m_sSQLCmd = "select * from [Components] where IsActive=True and Deleted=False and Name = ?"
        Dim cn As New OleDb.OleDbConnection(ZalvoNia.m_WorkConnStr)
        cn.Open()
        Dim da As New OleDb.OleDbDataAdapter(m_sSQLCmd, cn)
        da.SelectCommand.Parameters.AddWithValue("Name", sComponentName)
        Dim objDS As New DataSet
        da.Fill(objDS, "Components")
        cn.Close()

        Dim nNumRecs As Integer = objDS.Tables("Components").Rows.Count
        If nNumRecs = 0 Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Classifies the calling instance itself, using its ItemType, TrackBy, InstalledAtHours,
    ''' LifeOfPart, ProjectedDate and DueDate, as NotDue, Due or Overdue against the figures in
    ''' itemTimes for tab nTabNum. Unit checks compare usage since install with LifeOfPart. The Due
    ''' test counts how many averages separate usage from life and compares that with
    ''' My.Settings.AlertDays. Item types outside the five handled ones return NotDue.
    ''' </summary>
    Public Function SetDueStatus(ByVal itemTimes As ACComponent._ItemTimes, ByVal nTabNum As Integer) As Integer
        Dim bRetCode As Integer = _StatusDefaults.NotDue
        Dim dTotalTime As Double = 0
        Dim dAvgTime As Double = 0
        Dim dInstalledAt As Double = 0
        Dim dLifeOfPart As Double = 0
        Dim dInstalledAtHours As Double = 0
        Dim dTOPAtInstallHours As Double = 0
        Dim dInstalledAtLandings As Double = 0
        Dim nDaysRemaining As Integer = 0 'Number of hours, cycles, or days left before Due
        Dim nNumAvgToDue As Integer = 0
        Dim nAvgTimeToDue As Integer = 0

        ' Tab/unit combinations that SetTotalAndAvgTimes does not handle, such as engine landings,
        ' leave both values at 0.
        SetTotalAndAvgTimes(nTabNum, TrackBy, itemTimes, dTotalTime, dAvgTime)

        ' dInstalledAt and dInstalledAtHours come from the same property with the same 0 default,
        ' so the Cycles branches, which use the latter, behave like the others.
        dInstalledAt = NullSafeDouble(InstalledAtHours, 0)
        dLifeOfPart = NullSafeDouble(LifeOfPart, 0)
        dInstalledAtHours = NullSafeDouble(InstalledAtHours, 0)

        Select Case ItemType
            Case _ItemType.AD, _ItemType.ServiceInfo, _ItemType.Inspection, _ItemType.Publication
                Select Case TrackBy
                    Case _TrackBy.Hours
                        ' An item is overdue once usage since install exceeds life. Example: total
                        ' 1700, installed at 1000, life 600 gives 700 > 600, so Overdue. With
                        ' total 1500 the usage is 500 and the else branch runs. Usage exactly
                        ' equal to life is not overdue.
                        If (dTotalTime - dInstalledAt) > dLifeOfPart Then 'ItemOverDue
                            bRetCode = _StatusDefaults.Overdue
                        Else
                            ' A zero average is replaced by 1 so the divisions below cannot divide
                            ' by zero. The counts then equal raw units rather than averages.
                            If dAvgTime = 0 Then
                                dAvgTime = 1
                            End If
                            ' Continuing the example with average 10: CInt(600 / 10) = 60, and
                            ' CInt(500 / 10 - 60) = -10, made positive as 10. The item is
                            ' therefore Due when AlertDays is at least 10. CInt rounds halves to
                            ' even.
                            nAvgTimeToDue = CInt(dLifeOfPart / dAvgTime)
                            nDaysRemaining = CInt(((dTotalTime - dInstalledAt) / dAvgTime) - nAvgTimeToDue)
                            If (nDaysRemaining < 0) Then nDaysRemaining *= -1
                            If nDaysRemaining <= My.Settings.AlertDays Then
                                bRetCode = _StatusDefaults.Due
                            End If
                        End If
                    Case _TrackBy.Cycles 'Cycles
                        If (dTotalTime - dInstalledAtHours) > dLifeOfPart Then
                            bRetCode = _StatusDefaults.Overdue
                        Else
                            If dAvgTime = 0 Then dAvgTime = 1
                            nAvgTimeToDue = CInt(dLifeOfPart / dAvgTime)
                            nDaysRemaining = CInt(((dTotalTime - dInstalledAt) / dAvgTime) - nAvgTimeToDue)
                            If (nDaysRemaining < 0) Then nDaysRemaining *= -1
                            If nDaysRemaining <= My.Settings.AlertDays Then
                                bRetCode = _StatusDefaults.Due
                            End If
                        End If
                    Case _TrackBy.RIN
                        If (dTotalTime - dInstalledAt) > dLifeOfPart Then
                            bRetCode = _StatusDefaults.Overdue
                        Else
                            If dAvgTime = 0 Then dAvgTime = 1
                            nAvgTimeToDue = CInt(dLifeOfPart / dAvgTime)
                            nDaysRemaining = CInt(((dTotalTime - dInstalledAt) / dAvgTime) - nAvgTimeToDue)
                            If (nDaysRemaining < 0) Then nDaysRemaining *= -1
                            If nDaysRemaining <= My.Settings.AlertDays Then
                                bRetCode = _StatusDefaults.Due
                            End If
                        End If
                    ' Calendar items use ProjectedDate when present, otherwise DueDate. A
                    ' date-only string parses to midnight, so an item due today counts as Overdue
                    ' from the start of that day, and one within AlertDays of now is Due. An empty
                    ' or unparseable string makes CDate throw, and the empty Catch leaves the
                    ' result NotDue.
                    Case _TrackBy.CalDate
                        ''Number of days remaining will be used to return a Due status.
                        Dim dtDue As Date = Nothing
                        Dim sDueDate As String = ""
                        If Not String.IsNullOrEmpty(ProjectedDate) Then
                            sDueDate = ProjectedDate
                        Else
                            sDueDate = DueDate
                        End If
                        Try
                            dtDue = CDate(sDueDate)
                            If dtDue <= Now Then 'ItemOverDue
                                bRetCode = _StatusDefaults.Overdue
                            Else
                                Dim dtToDue As Date = Now
                                dtToDue = dtToDue.AddDays(My.Settings.AlertDays)
                                If dtDue <= dtToDue Then
                                    bRetCode = _StatusDefaults.Due
                                End If
                            End If
                        Catch  'Error converting DueDate string.
                        End Try
                    Case _TrackBy.Landings
                        If (dTotalTime - dInstalledAt) > dLifeOfPart Then
                            bRetCode = _StatusDefaults.Overdue
                        Else
                            If dAvgTime = 0 Then dAvgTime = 1
                            nAvgTimeToDue = CInt(dLifeOfPart / dAvgTime)
                            nDaysRemaining = CInt(((dTotalTime - dInstalledAt) / dAvgTime) - nAvgTimeToDue)
                            If (nDaysRemaining < 0) Then nDaysRemaining *= -1
                            If nDaysRemaining <= My.Settings.AlertDays Then
                                bRetCode = _StatusDefaults.Due
                            End If
                        End If
                End Select
            Case _ItemType.Component
                Select Case TrackBy
                    Case _TrackBy.Hours
                        If (dTotalTime - dInstalledAt) > dLifeOfPart Then 'ItemOverDue
                            bRetCode = _StatusDefaults.Overdue
                        Else
                            If dAvgTime = 0 Then dAvgTime = 1
                            nAvgTimeToDue = CInt(dLifeOfPart / dAvgTime)
                            nDaysRemaining = CInt(((dTotalTime - dInstalledAt) / dAvgTime) - nAvgTimeToDue)
                            If (nDaysRemaining < 0) Then nDaysRemaining *= -1
                            If nDaysRemaining <= My.Settings.AlertDays Then
                                bRetCode = _StatusDefaults.Due
                            End If
                        End If
                    Case _TrackBy.Cycles
                        If (dTotalTime - dInstalledAtHours) > dLifeOfPart Then
                            bRetCode = _StatusDefaults.Overdue
                        Else
                            If dAvgTime = 0 Then dAvgTime = 1
                            nAvgTimeToDue = CInt(dLifeOfPart / dAvgTime)
                            nDaysRemaining = CInt(((dTotalTime - dInstalledAt) / dAvgTime) - nAvgTimeToDue)
                            If (nDaysRemaining < 0) Then nDaysRemaining *= -1
                            If nDaysRemaining <= My.Settings.AlertDays Then
                                bRetCode = _StatusDefaults.Due
                            End If
                        End If
                    ' For Component items, RIN tracking tests only the overdue limit. There is no
                    ' AlertDays window, so such an item goes straight from NotDue to Overdue.
                    Case _TrackBy.RIN
                        If (dTotalTime - dInstalledAt) > dLifeOfPart Then
                            bRetCode = _StatusDefaults.Overdue
                        End If
                    Case _TrackBy.CalDate
                        ''Number of days remaining will be used to return a Due status.
                        Dim dtDue As Date = Nothing
                        Dim sDueDate As String = ""
                        If Not String.IsNullOrEmpty(ProjectedDate) Then
                            sDueDate = ProjectedDate
                        Else
                            sDueDate = DueDate
                        End If
                        Try
                            dtDue = CDate(sDueDate)
                            If dtDue <= Now Then 'ItemOverDue
                                bRetCode = _StatusDefaults.Overdue
                            Else
                                Dim dtToDue As Date = Now
                                dtToDue = dtToDue.AddDays(My.Settings.AlertDays)
                                If dtDue <= dtToDue Then
                                    bRetCode = _StatusDefaults.Due
                                End If
                            End If
                        Catch 'Error converting DueDate string.
                        End Try
                    Case _TrackBy.Landings 'Landings
                        If (dTotalTime - dInstalledAt) > dLifeOfPart Then
                            bRetCode = _StatusDefaults.Overdue
                        Else
                            If dAvgTime = 0 Then dAvgTime = 1
                            nAvgTimeToDue = CInt(dLifeOfPart / dAvgTime)
                            nDaysRemaining = CInt(((dTotalTime - dInstalledAt) / dAvgTime) - nAvgTimeToDue)
                            If (nDaysRemaining < 0) Then nDaysRemaining *= -1
                            If nDaysRemaining <= My.Settings.AlertDays Then
                                bRetCode = _StatusDefaults.Due
                            End If
                        End If
                End Select
        End Select

        Return bRetCode
    End Function
    ''' <summary>
    ''' Stores dUnitTotalVal / dUnitAvgVal into compRec.DaysRemaining, or -1 when either argument is
    ''' 0. compRec receives the value, not Me, so LoadComponents can call this on the item it is
    ''' filling. Example: a total of 1200 and an average of 40 give 30; an average of 0 gives -1.
    ''' </summary>
    Public Sub SetDaysRemaining(ByVal dUnitTotalVal As Double, ByVal dUnitAvgVal As Double, ByRef compRec As ACComponent)
        ''Either of the args could have been set to zero. This is done by the calling function to pass this un-set unit value to this procedure.
        Dim dItemTime As Double = -1

        ' VB's And evaluates both comparisons. This guard is what yields -1 for unset units, since
        ' Double division by zero gives infinity rather than an exception.
        If dUnitTotalVal <> 0 And dUnitAvgVal <> 0 Then
            Try
                dItemTime = (dUnitTotalVal) / dUnitAvgVal
            Catch
                dItemTime = -1
            End Try
        End If
        compRec.DaysRemaining = dItemTime
    End Sub

    ''' <summary>
    ''' Copies one total/average pair from itemTimes into the ByRef outputs, chosen by tab and
    ''' tracking unit. Airframe supplies hours, cycles, RIN and landings; engines, props and the APU
    ''' supply only hours and cycles. Calendar tracking, any other unit, or an unknown tab leaves
    ''' both outputs as the caller passed them, which is 0 when called from SetDueStatus.
    ''' </summary>
    Public Sub SetTotalAndAvgTimes(ByVal nTabNum As Integer, _
                                   ByVal nTrackBy As Integer, _
                                   ByVal itemTimes As _ItemTimes, _
                                   ByRef dTotalTime As Double, _
                                   ByRef dAvgTime As Double)
        Select Case nTabNum
            Case _Tabs.Airframe ' AF
                Select Case nTrackBy
                    Case _TrackBy.Hours ' Hours
                        dTotalTime = itemTimes.dAFTotalHours
                        dAvgTime = itemTimes.dAFAvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dAFTotalCycles
                        dAvgTime = itemTimes.dAFAvgCycles
                    Case _TrackBy.RIN
                        dTotalTime = itemTimes.dAFTotalRIN
                        dAvgTime = itemTimes.dAFAvgRIN
                    Case _TrackBy.CalDate ' Date
                    Case _TrackBy.Landings ' Landings
                        dTotalTime = itemTimes.dAFTotalLandings
                        dAvgTime = itemTimes.dAFAvgLandings
                End Select

            Case _Tabs.Engine1 'Engine 1
                Select Case nTrackBy
                    Case _TrackBy.Hours
                        dTotalTime = itemTimes.dEng1TotalHours
                        dAvgTime = itemTimes.dEng1AvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dEng1TotalCycles
                        dAvgTime = itemTimes.dEng1AvgCycles
                    Case _TrackBy.CalDate
                End Select

            Case _Tabs.Engine2 'Engine 2
                Select Case nTrackBy
                    Case _TrackBy.Hours
                        dTotalTime = itemTimes.dEng2TotalHours
                        dAvgTime = itemTimes.dEng2AvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dEng2TotalCycles
                        dAvgTime = itemTimes.dEng2AvgCycles
                    Case _TrackBy.CalDate
                End Select

            Case _Tabs.Engine3 'Engine 3
                Select Case nTrackBy
                    Case _TrackBy.Hours
                        dTotalTime = itemTimes.dEng3TotalHours
                        dAvgTime = itemTimes.dEng3AvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dEng3TotalCycles
                        dAvgTime = itemTimes.dEng3AvgCycles
                    Case _TrackBy.CalDate
                End Select

            Case _Tabs.Engine4 'Engine 4
                Select Case nTrackBy
                    Case _TrackBy.Hours
                        dTotalTime = itemTimes.dEng4TotalHours
                        dAvgTime = itemTimes.dEng4AvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dEng4TotalCycles
                        dAvgTime = itemTimes.dEng4AvgCycles
                    Case _TrackBy.CalDate
                End Select

            Case _Tabs.Prop1 'Prop 1
                Select Case nTrackBy
                    Case _TrackBy.Hours
                        dTotalTime = itemTimes.dProp1TotalHours
                        dAvgTime = itemTimes.dProp1AvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dProp1TotalCycles
                        dAvgTime = itemTimes.dProp1AvgCycles
                    Case _TrackBy.CalDate
                End Select

            Case _Tabs.Prop2 'Prop 2
                Select Case nTrackBy
                    Case _TrackBy.Hours
                        dTotalTime = itemTimes.dProp2TotalHours
                        dAvgTime = itemTimes.dProp2AvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dProp2TotalCycles
                        dAvgTime = itemTimes.dProp2AvgCycles
                    Case _TrackBy.CalDate
                End Select

            Case _Tabs.Prop3 'Prop 3
                Select Case nTrackBy
                    Case _TrackBy.Hours
                        dTotalTime = itemTimes.dProp3TotalHours
                        dAvgTime = itemTimes.dProp3AvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dProp3TotalCycles
                        dAvgTime = itemTimes.dProp3AvgCycles
                    Case _TrackBy.CalDate
                End Select

            Case _Tabs.Prop4 'Prop 4
                Select Case nTrackBy
                    Case _TrackBy.Hours
                        dTotalTime = itemTimes.dProp4TotalHours
                        dAvgTime = itemTimes.dProp4AvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dProp4TotalCycles
                        dAvgTime = itemTimes.dProp4AvgCycles
                    Case _TrackBy.CalDate
                End Select

            Case _Tabs.APU 'APU
                Select Case nTrackBy
                    Case _TrackBy.Hours
                        dTotalTime = itemTimes.dAPUTotalHours
                        dAvgTime = itemTimes.dAPUAvgHours
                    Case _TrackBy.Cycles
                        dTotalTime = itemTimes.dAPUTotalCycles
                        dAvgTime = itemTimes.dAPUAvgCycles
                    Case _TrackBy.CalDate
                    Case _TrackBy.Landings
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' For hours-tracked items, adds dHoursToAdd to SinceNewHours and AccumUsage, and also to
    ''' SinceOHHours when CompliedViaOH is set, then saves through UpdateComponent. Any other
    ''' tracking unit returns False with nothing changed. Because UpdateComponent runs, the row's
    ''' EnteredBy and EnteredOn are restamped as well.
    ''' </summary>
    Public Function AddHours(ByRef compItem As ACComponent, _
                             ByVal dHoursToAdd As Double) As Boolean
        Dim bRetCode As Boolean = False

        If compItem.TrackBy <> _TrackBy.Hours Then
            Return bRetCode
        End If

        ' The strings are parsed with a 0 default, summed as Doubles and converted back to text
        ' implicitly. For example, "100.5" plus 2 stores "102.5", and an empty field plus 2 stores
        ' "2".
        compItem.SinceNewHours = dHoursToAdd + NullSafeDouble(compItem.SinceNewHours, 0)
        compItem.AccumUsage = dHoursToAdd + NullSafeDouble(compItem.AccumUsage, 0)
        If compItem.CompliedViaOH Then
            compItem.SinceOHHours = dHoursToAdd + NullSafeDouble(compItem.SinceOHHours, 0)
        End If
        bRetCode = UpdateComponent(compItem.ComponentID, compItem)
        Return bRetCode
    End Function
    ''' <summary>
    ''' Works like AddHours for cycles-tracked items. The cycle count is added to the same
    ''' SinceNewHours, AccumUsage and SinceOHHours fields, since the class has no separate cycle
    ''' fields.
    ''' </summary>
    Public Function AddCycles(ByRef compItem As ACComponent, _
                              ByVal dCyclesToAdd As Double) As Boolean
        Dim bRetCode As Boolean = False

        If compItem.TrackBy <> _TrackBy.Cycles Then
            Return bRetCode
        End If

        compItem.SinceNewHours = dCyclesToAdd + NullSafeDouble(compItem.SinceNewHours, 0)
        compItem.AccumUsage = dCyclesToAdd + NullSafeDouble(compItem.AccumUsage, 0)
        If compItem.CompliedViaOH Then
            compItem.SinceOHHours = dCyclesToAdd + NullSafeDouble(compItem.SinceOHHours, 0)
        End If
        bRetCode = UpdateComponent(compItem.ComponentID, compItem)
        Return bRetCode
    End Function
    Public Function AddRIN(ByRef compItem As ACComponent, _
                           ByVal dHoursToAdd As Double) As Boolean
        Dim bRetCode As Boolean = False

        If compItem.TrackBy <> _TrackBy.RIN Then
            Return bRetCode
        End If
        Return bRetCode
    End Function
    Public Function AddLandings(ByRef compItem As ACComponent, _
                                ByVal dHoursToAdd As Double) As Boolean
        Dim bRetCode As Boolean = False

        If compItem.TrackBy <> _TrackBy.Landings Then
            Return bRetCode
        End If
        Return bRetCode
    End Function
    ''' <summary>
    ''' Re-sorts a loaded list in memory for columns whose order SQL cannot give. The items are
    ''' copied and sorted with the comparer for nSortby. The original list is then cleared, and the
    ''' ByRef variable is pointed at a new ArrayList, so any other reference to the original list
    ''' sees it empty. Columns without a comparer leave the list untouched.
    ''' </summary>
    Public Sub SortComponentsArray(ByRef componentsArray As ArrayList, ByVal nSortby As Integer, _
                                  ByVal nSortOrder As Integer)
        If nSortby = _ReportColumns.Description Then
            ' ArrayList.Sort does not guarantee a stable order, so items the comparer treats as
            ' equal may lose the SQL order they arrived in.
            Dim asort As New ArrayList(componentsArray)
            asort.Sort(New CompareDesc)
            componentsArray.Clear()
            componentsArray = New ArrayList(asort)
            asort.Clear()
        ElseIf nSortby = _ReportColumns.ATA Then
            Dim asort As New ArrayList(componentsArray)
            asort.Sort(New CompareATA())
            componentsArray.Clear()
            componentsArray = New ArrayList(asort)
            asort.Clear()
        ElseIf nSortby = _ReportColumns.PartNum Then
            Dim asort As New ArrayList(componentsArray)
            asort.Sort(New ComparePartNum)
            componentsArray.Clear()
            componentsArray = New ArrayList(asort)
            asort.Clear()
        ElseIf nSortby = _ReportColumns.SerialNum Then
            Dim asort As New ArrayList(componentsArray)
            asort.Sort(New CompareSerialNum)
            componentsArray.Clear()
            componentsArray = New ArrayList(asort)
            asort.Clear()
        ElseIf nSortby = _ReportColumns.DueDT Then
            Dim asort As New ArrayList(componentsArray)
            asort.Sort(New CompareProjectedDate)
            componentsArray.Clear()
            componentsArray = New ArrayList(asort)
            asort.Clear()
        ElseIf nSortby = _ReportColumns.Notes Then
            Dim asort As New ArrayList(componentsArray)
            asort.Sort(New CompareComments)
            componentsArray.Clear()
            componentsArray = New ArrayList(asort)
            asort.Clear()
        ElseIf nSortby = _ReportColumns.TrackBy Then
            Dim asort As New ArrayList(componentsArray)
            asort.Sort(New CompareTracking)
            componentsArray.Clear()
            componentsArray = New ArrayList(asort)
            asort.Clear()
        ElseIf nSortby = _ReportColumns.ProjectedDT Then
            Dim asort As New ArrayList(componentsArray)
            asort.Sort(New CompareDaysRemaining)
            componentsArray.Clear()
            componentsArray = New ArrayList(asort)
            asort.Clear()
        End If

    End Sub
End Class
