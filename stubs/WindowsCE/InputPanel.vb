' Stand-in for Microsoft.WindowsCE.Forms.InputPanel, the soft keyboard of a Windows CE device.
' There is no soft keyboard here: the panel only joins the form's components.
Namespace Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Inherits System.ComponentModel.Component

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace
