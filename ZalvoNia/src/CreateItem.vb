' Holds the controls and working state of a Windows Forms dialog for creating or editing an item.
' Its controls include text boxes, date editors for installed, next and due dates, a documents
' list with browse, open and delete buttons, and comply buttons. The constructor builds the
' controls through InitializeComponent, and Dispose releases the components container before the
' base form cleans up. Fields keep running totals, the mode the form was opened in, and a flag
' that separates code-driven radio-button changes from user clicks.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CreateItem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components; Dispose frees it only when it is not Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents edItemGen_InstalledCW As System.Windows.Forms.TextBox
    Friend WithEvents btnItemGen_EditInterval As System.Windows.Forms.Button
    Friend WithEvents lblItemGen_DueDate As System.Windows.Forms.Label
    Friend WithEvents lblItemGen_Interval As System.Windows.Forms.Label
    Friend WithEvents lblItemGen_NextDue As System.Windows.Forms.Label
    Friend WithEvents lblItemGen_InstalledCW As System.Windows.Forms.Label
    Friend WithEvents edItemDate_IntervalDays As System.Windows.Forms.TextBox
    Friend WithEvents lblItemDate_DueDate As System.Windows.Forms.Label
    Friend WithEvents lblItemDate_IntervalDays As System.Windows.Forms.Label
    Friend WithEvents lblItemDate_DateCW As System.Windows.Forms.Label
    Friend WithEvents AccumUsageGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DocumentsListView As System.Windows.Forms.ListView
    Friend WithEvents staticAssocDocuments As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDeleteDocument As System.Windows.Forms.Button
    Friend WithEvents edTaskNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnOpenDocument As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents checkFlightStatusItem As System.Windows.Forms.CheckBox
    Friend WithEvents EmptyDateMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents checkHilightItem As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowseDocuments As System.Windows.Forms.Button
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dtCompGen_DueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtCompDate_InstalledDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtCompDate_DueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtItemGen_DueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtItemDate_DateCW As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtItemDate_DueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents edCompGen_TOPAtInstall As System.Windows.Forms.TextBox
    Friend WithEvents lblCompGen_TOPAtInstall As System.Windows.Forms.Label
    Friend WithEvents btnCompGen_Comply As System.Windows.Forms.Button
    Friend WithEvents btnCompDate_Comply As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblIRN As System.Windows.Forms.Label
    Friend WithEvents edInsRefNum As System.Windows.Forms.TextBox

#Region "CLASS VARIABLES AND TYPES"

    'called by the form
    Dim FormSettings As FormSettingStore
    ''' <summary>
    ''' Starts empty rather than Nothing, so string operations on it before assignment don't fail.
    ''' </summary>
    Dim m_sSQLCmd As String = ""

    ''' <summary>
    ''' Usage totals are kept as Double, so fractional values such as 1.5 hours are held exactly
    ''' rather than truncated.
    ''' </summary>
    Dim m_dTotalHours As Double
    Dim m_dTotalCycles As Double
    Dim m_dTotalRIN As Double
    Dim m_dTotalLandings As Double
    Dim m_DocumentItems As AddItemDocument
    ''' <summary>
    ''' The value begins with a backslash, so a folder path with no trailing separator plus this
    ''' string gives its Documents subfolder, e.g. "C:\Data" becomes "C:\Data\Documents".
    ''' </summary>
    Private Const K_DOC_RELATIVE_PATH As String = "\Documents"
    'element used in the tool control functions
    Dim m_ItemIndex As Integer
    'maximum number of elements in the relavent tool control
    Dim m_ListItemCount As Integer
    'set to item selected in the tool control
    Dim SelectedItemType As Integer

    'the mode this form was loaded in.. can be either create new item or edit selected item
    Dim m_Mode As CreateItem._Mode
    ''' <summary>
    ''' Created when the field is initialised, so it is never Nothing, even before the constructor
    ''' body runs.
    ''' </summary>
    Dim m_ComponentInfo As New ACComponent
    Dim m_nTabNumber As Integer = 0

    'flag used to indicate if form has been completely initialized.
    Dim m_bLoaded As Boolean = False
#End Region
    'need to differentiate between user clicking on radio button vs setting radio button from other routine 
    Dim m_ctlSelectItemRadioBtn As New RadioButton
    ''' <summary>
    ''' False by default, so radio-button changes count as user requests until code sets this flag.
    ''' </summary>
    Dim m_bDiscardRadioBtnChangeRequest As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs first, so the controls exist before any other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, managed components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed whether or not the container existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
