' Stand-in for the licence object of the SkinSoft OSSkin library (SkinSoft.OSSkin.Licensing).
' It holds the text a form's resource gives it and checks nothing: the skinning it would unlock
' is not drawn by the stand-in.

Imports System.ComponentModel
Imports System.Globalization

Namespace SkinSoft.OSSkin.Licensing

    <TypeConverter(GetType(OSSkinLicenseConverter))> _
    Public Class OSSkinLicense

        Private m_sText As String

        Public Sub New(ByVal text As String)
            m_sText = text
        End Sub

        Public Overrides Function ToString() As String
            Return m_sText
        End Function

    End Class

    ''' <summary>
    ''' Lets a .resx entry hold the licence as plain text:
    ''' &lt;data name="OsSkin1.License" type="SkinSoft.OSSkin.Licensing.OSSkinLicense, Stubs"&gt;&lt;value /&gt;&lt;/data&gt;
    ''' </summary>
    Public Class OSSkinLicenseConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
            If TypeOf value Is String Then
                Return New OSSkinLicense(CStr(value))
            End If
            Return MyBase.ConvertFrom(context, culture, value)
        End Function

    End Class

End Namespace
