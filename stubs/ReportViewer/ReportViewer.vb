' Stand-in for the Microsoft Report Viewer control (Microsoft.Reporting.WinForms), a report
' renderer that no registry serves for this framework under Mono. This plain stand-in reads no
' .rdlc definition and lays nothing out: on RefreshReport it lists what the report was given,
' its name, every parameter SetParameters received (name: value) and, for each data source, the
' rows of its list with one column per public property the items' own class declares.

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Reflection
Imports System.Text

Namespace Microsoft.Reporting.WinForms

    ''' <summary>
    ''' How the report is laid out; 0 is the normal view. Kept only: nothing is laid out here.
    ''' </summary>
    Public Enum DisplayMode
        PrintLayout = 1
    End Enum

    Public Class ReportParameter

        Private m_sName As String
        Private m_sValue As String
        Private m_bVisible As Boolean = True

        Public Sub New(ByVal name As String, ByVal value As String)
            m_sName = name
            m_sValue = value
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_sName
            End Get
        End Property

        ''' <summary>
        ''' The real ReportParameter holds its values in a Values collection, while this stub keeps
        ''' one string, which only RefreshReport reads.
        ''' </summary>
        Public ReadOnly Property Value() As String
            Get
                Return m_sValue
            End Get
        End Property

        Public Property Visible() As Boolean
            Get
                Return m_bVisible
            End Get
            Set(ByVal value As Boolean)
                m_bVisible = value
            End Set
        End Property

    End Class

    Public Class ReportDataSource

        Private m_sName As String
        Private m_Value As Object

        Public Sub New()
        End Sub

        Public Property Name() As String
            Get
                Return m_sName
            End Get
            Set(ByVal value As String)
                m_sName = value
            End Set
        End Property

        ''' <summary>
        ''' The rows: a BindingSource (or any list) of objects.
        ''' </summary>
        Public Property Value() As Object
            Get
                Return m_Value
            End Get
            Set(ByVal value As Object)
                m_Value = value
            End Set
        End Property

    End Class

    Public Class LocalReport

        Private m_sDisplayName As String = ""
        Private m_sReportEmbeddedResource As String
        Private m_bEnableExternalImages As Boolean
        Private m_DataSources As New Collection(Of ReportDataSource)
        ' Parameters by name in the order first set; a later value for the same name replaces it.
        Private m_Parameters As New List(Of ReportParameter)

        Public Property DisplayName() As String
            Get
                Return m_sDisplayName
            End Get
            Set(ByVal value As String)
                m_sDisplayName = value
            End Set
        End Property

        Public Property ReportEmbeddedResource() As String
            Get
                Return m_sReportEmbeddedResource
            End Get
            Set(ByVal value As String)
                m_sReportEmbeddedResource = value
            End Set
        End Property

        Public Property EnableExternalImages() As Boolean
            Get
                Return m_bEnableExternalImages
            End Get
            Set(ByVal value As Boolean)
                m_bEnableExternalImages = value
            End Set
        End Property

        Public ReadOnly Property DataSources() As Collection(Of ReportDataSource)
            Get
                Return m_DataSources
            End Get
        End Property

        ''' <summary>
        ''' Any name is accepted here, but the real LocalReport throws for a parameter its report
        ''' definition does not declare, so a misspelt name appears in this listing instead of
        ''' failing.
        ''' </summary>
        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                Dim i As Integer = m_Parameters.FindIndex(Function(x) x.Name = p.Name)
                If i >= 0 Then
                    m_Parameters(i) = p
                Else
                    m_Parameters.Add(p)
                End If
            Next
        End Sub

        ''' <summary>
        ''' The parameters received so far.
        ''' </summary>
        Public Function GetParameters() As ReadOnlyCollection(Of ReportParameter)
            ' The real method returns a ReportParameterInfoCollection covering every parameter the
            ' definition declares; this one returns only those passed to SetParameters, in the
            ' order first set.
            Return m_Parameters.AsReadOnly()
        End Function

    End Class

    Public Class ServerReport

        Private m_sDisplayName As String = ""

        Public Property DisplayName() As String
            Get
                Return m_sDisplayName
            End Get
            Set(ByVal value As String)
                m_sDisplayName = value
            End Set
        End Property

    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private m_LocalReport As New LocalReport
        Private m_ServerReport As New ServerReport
        Private m_DisplayMode As DisplayMode
        Private m_Page As New TextBox

        Public Sub New()
            m_Page.Multiline = True
            m_Page.ReadOnly = True
            m_Page.ScrollBars = ScrollBars.Both
            m_Page.WordWrap = False
            m_Page.MaxLength = Integer.MaxValue
            m_Page.BackColor = Color.White
            m_Page.Font = New Font(FontFamily.GenericMonospace, 9.0!)
            m_Page.Dock = DockStyle.Fill
            Controls.Add(m_Page)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property LocalReport() As LocalReport
            Get
                Return m_LocalReport
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property ServerReport() As ServerReport
            Get
                Return m_ServerReport
            End Get
        End Property

        Public Sub SetDisplayMode(ByVal mode As DisplayMode)
            m_DisplayMode = mode
        End Sub

        ''' <summary>
        ''' Shows the report's name, its parameters and the rows of each data source.
        ''' </summary>
        Public Sub RefreshReport()
            Dim sb As New StringBuilder
            Dim sName As String = m_LocalReport.DisplayName
            If String.IsNullOrEmpty(sName) Then
                sName = m_LocalReport.ReportEmbeddedResource
            End If
            sb.AppendLine(sName)
            sb.AppendLine()
            For Each p As ReportParameter In m_LocalReport.GetParameters()
                sb.AppendLine(p.Name & ": " & p.Value)
            Next
            For Each ds As ReportDataSource In m_LocalReport.DataSources
                sb.AppendLine()
                sb.AppendLine("[" & ds.Name & "]")
                AppendRows(sb, ds.Value)
            Next
            m_Page.Text = sb.ToString()
            m_Page.Select(0, 0)
        End Sub

        ' One line a row under a line of property names, the columns padded to line up.
        Private Shared Sub AppendRows(ByVal sb As StringBuilder, ByVal source As Object)
            ' Only IList values are listed, so a DataTable, which the real control accepts as a
            ' data source, prints just its bracketed name here.
            Dim list As IList = TryCast(source, IList)
            If list Is Nothing Then
                Return
            End If
            Dim props As PropertyInfo() = Nothing
            Dim lines As New List(Of String())
            For Each row As Object In list
                If row Is Nothing Then
                    Continue For
                End If
                If props Is Nothing Then
                    props = Array.FindAll(row.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly), _
                                          Function(pi) pi.CanRead AndAlso pi.GetIndexParameters().Length = 0)
                    lines.Add(Array.ConvertAll(props, Function(pi) pi.Name))
                End If
                Dim cells(props.Length - 1) As String
                For i As Integer = 0 To props.Length - 1
                    Dim v As Object
                    Try
                        v = props(i).GetValue(row, Nothing)
                    Catch ex As TargetInvocationException
                        v = "#Error"
                    End Try
                    cells(i) = If(v Is Nothing, "", v.ToString().Replace(vbCr, " ").Replace(vbLf, " "))
                Next
                lines.Add(cells)
            Next
            If props Is Nothing Then
                Return
            End If
            Dim widths(props.Length - 1) As Integer
            For Each cells As String() In lines
                For i As Integer = 0 To cells.Length - 1
                    widths(i) = Math.Max(widths(i), cells(i).Length)
                Next
            Next
            For Each cells As String() In lines
                For i As Integer = 0 To cells.Length - 1
                    sb.Append(cells(i).PadRight(widths(i))).Append(" | ")
                Next
                sb.AppendLine()
            Next
        End Sub

    End Class

End Namespace
