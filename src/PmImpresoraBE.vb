''' <summary>
''' Holds one printer's settings: name, driver, port type, port, page width and a default marker as
''' a string.
''' </summary>
Public Class PmImpresoraBE

    Public Sub New()
    End Sub

    Private _nombre As String
    Private _driver As String
    Private _tipoPuerto As String
    Private _puerto As String
    Private _PageWidth As Integer
    Private _predeterminada As String

    ''' <summary>
    ''' Parameters are Object so that raw data values can be passed in; each one is converted
    ''' implicitly to its field's type.
    ''' </summary>
    Public Sub New(ByVal nombre As Object, ByVal driver As Object, ByVal tipoPuerto As Object, ByVal puerto As Object, ByVal PageWidth As Object, ByVal predeterminada As Object)
        _nombre = nombre
        _driver = driver
        _tipoPuerto = tipoPuerto
        ' Only puerto is checked for DBNull; when it is DBNull, _puerto stays Nothing.
        If puerto IsNot DBNull.Value Then
            _puerto = puerto
        End If
        _PageWidth = PageWidth
        _predeterminada = predeterminada
    End Sub

    Public Property nombre() As String
        Get
            Return Me._nombre
        End Get
        Set(ByVal value As String)
            Me._nombre = value
        End Set
    End Property


    Public Property driver() As String
        Get
            Return Me._driver
        End Get
        Set(ByVal value As String)
            Me._driver = value
        End Set
    End Property


    Public Property tipoPuerto() As String
        Get
            Return Me._tipoPuerto
        End Get
        Set(ByVal value As String)
            Me._tipoPuerto = value
        End Set
    End Property


    Public Property puerto() As String
        Get
            Return Me._puerto
        End Get
        Set(ByVal value As String)
            Me._puerto = value
        End Set
    End Property


    Public Property PageWidth() As Integer
        Get
            Return Me._PageWidth
        End Get
        Set(ByVal value As Integer)
            Me._PageWidth = value
        End Set
    End Property


    Public Property predeterminada() As String
        Get
            Return Me._predeterminada
        End Get
        Set(ByVal value As String)
            Me._predeterminada = value
        End Set
    End Property
End Class
