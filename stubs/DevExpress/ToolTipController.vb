' Stand-in for the DevExpress tool tip controller (DevExpress.Utils.ToolTipController), which no
' registry serves. The code declares one and never creates or uses it.

Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Class ToolTipController
        Inherits Component
    End Class

End Namespace
