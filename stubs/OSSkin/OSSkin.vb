' Stand-in for the SkinSoft OSSkin skinning library (SkinSoft.OSSkin), which no registry serves.
' OSSkin is a skinning renderer; this plain stand-in only keeps the values it is given and
' changes no drawing, so every form keeps the system look.

Imports System.ComponentModel

Namespace SkinSoft.OSSkin

    ''' <summary>
    ''' Skin styles. The numbers follow the main form: LookAndFeel 1 to 10 names a style in the
    ''' Select Skin menu (ZalvoNia.PasteAndShelveAssembly.vb) and the same setting is cast to these
    ''' numbers at start (ZalvoNia.Startup.vb).
    ''' </summary>
    Public Enum SkinStyle
        XPBlue = 0
        XPMetallic = 1
        XPOlive = 2
        XPRoyale = 3
        Office2007Blue = 4
        Office2007Black = 5
        VistaAeroClassic = 10
        OSXAqua = 14
        OSXMetallic = 19
        OSXBrushed = 20
    End Enum

    ''' <summary>
    ''' Which controls a skin applies to. The main form sets 3, forms and their controls.
    ''' </summary>
    <Flags()> _
    Public Enum TargetControls
        Forms = 1
        Controls = 2
    End Enum

    Public Class OSSkin
        Inherits Component
        Implements ISupportInitialize

        Private m_Style As SkinStyle
        Private m_bHookSystemColors As Boolean
        Private m_License As Licensing.OSSkinLicense
        Private m_TargetControls As TargetControls

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Style() As SkinStyle
            Get
                Return m_Style
            End Get
            Set(ByVal value As SkinStyle)
                m_Style = value
            End Set
        End Property

        Public Property HookSystemColors() As Boolean
            Get
                Return m_bHookSystemColors
            End Get
            Set(ByVal value As Boolean)
                m_bHookSystemColors = value
            End Set
        End Property

        Public Property License() As Licensing.OSSkinLicense
            Get
                Return m_License
            End Get
            Set(ByVal value As Licensing.OSSkinLicense)
                m_License = value
            End Set
        End Property

        Public Property TargetControls() As TargetControls
            Get
                Return m_TargetControls
            End Get
            Set(ByVal value As TargetControls)
                m_TargetControls = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Takes a control out of the skin. Nothing is skinned here, so the control stays as it is.
        ''' </summary>
        Public Shared Sub RemoveSkin(ByVal ctrl As Control, ByVal bChildren As Boolean)
        End Sub

    End Class

End Namespace
