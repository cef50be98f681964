''' <summary>
''' Lets a ListView row carry any object next to its displayed text, read back through ValueItem.
''' </summary>
Public Class MyListViewItem
    Inherits System.Windows.Forms.ListViewItem
    Private _ValueItem As Object

    Public Property ValueItem() As Object
        Get
            Return _ValueItem
        End Get
        Set(ByVal value As Object)
            _ValueItem = value
        End Set
    End Property
End Class
