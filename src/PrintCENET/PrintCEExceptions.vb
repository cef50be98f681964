' Defines two exceptions whose Message always returns fixed text, one for a PrintCE.dll that
' cannot be found and one for a version older than 2.5.
Imports Microsoft.VisualBasic

Namespace PrintCENET
Public Class PrintCE_LoadLib_Exception
    Inherits Exception
    Public Overrides ReadOnly Property Message() As String
        Get
            Return "PrintCE.dll not found"
        End Get
    End Property
End Class

Public Class PrintCE_VersionLib_Exception
    Inherits Exception
    Public Overrides ReadOnly Property Message() As String
        Get
            Return "You need PrintCE.dll version 2.5 or higher"
        End Get
    End Property
End Class
End Namespace
