' Stand-in for the DevExpress editor buttons (DevExpress.XtraEditors.Controls), which no
' registry serves. The buttons are only kept: DateEdit always shows its own drop-down button.

Namespace DevExpress.XtraEditors.Controls

    ''' <summary>
    ''' The kind of a predefined button; 0 is a button without one.
    ''' </summary>
    Public Enum ButtonPredefines
        Combo = 1
    End Enum

    Public Class EditorButton

        Private m_Kind As ButtonPredefines

        Public Sub New()
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            m_Kind = kind
        End Sub

        Public ReadOnly Property Kind() As ButtonPredefines
            Get
                Return m_Kind
            End Get
        End Property

    End Class

End Namespace
