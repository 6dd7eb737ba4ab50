''' <summary>
''' Gathers every control on a form, at any nesting depth, into one Collection: the constructor
''' resets a shared list, and ControlWalker fills it depth-first, adding each child before that
''' child's own children.
''' </summary>
Public Class ControlsCollection

    Private Shared m_controls As Collection
    Private m_ownControls As Collection
    Private Class ControlWalker

        Private mContainer As Object

        Public Sub New(ByVal Container As Object)
            If Container.haschildren Then
                For Each ctrl As Windows.Forms.Control In Container.controls
                    m_controls.Add(ctrl)
                    If ctrl.HasChildren Then
                        Dim cw As New ControlWalker(ctrl)
                    End If
                Next
            End If
        End Sub
    End Class

    Public Sub New(ByVal myForm As Windows.Forms.Form)
        m_controls = New collection
        Dim cw As New ControlWalker(myForm)
        ' Keeps a reference to this instance's list, because a later ControlsCollection replaces
        ' the shared m_controls with a new one.
        m_ownControls = m_controls
    End Sub

    Public ReadOnly Property Controls() As Collection
        Get
            Return m_ownControls
        End Get
    End Property
End Class
