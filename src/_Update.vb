Imports Microsoft.VisualBasic
Imports System

Module _Update
    ''' <summary>
    ''' Describes one update package: its file name, a version text compared with cabVersion, its
    ''' target folder, its size in bytes and whether it counts as installed.
    ''' </summary>
    Public Class InfoUpdate
        Dim _nombre As String
        Dim _atributos As String
        Dim _path As String
        Dim _size As Integer
        Dim _estado As TipoUpdate

        ''' <summary>
        ''' Takes the size as text and converts it with CInt, so a non-numeric size throws here. The
        ''' state is used as given rather than derived from the version.
        ''' </summary>
        Sub New(ByVal nombre As String, ByVal atributos As String, ByVal path As String, ByVal size As String, ByVal estado As TipoUpdate)
            _nombre = nombre
            _atributos = atributos
            _path = path
            _size = CInt(size)
            _estado = estado
        End Sub

        Sub New(ByVal o As String)
            ' Expects at least four semicolon-separated fields in the order
            ' name;version;folder;size, which GetInfoUpdate checks before calling. Fewer fields
            ' throw on indexing, and any extra fields are ignored.
            Dim fields As String() = o.Split(";"c)
            ' Only the file name is taken, so the package cannot be written outside its folder.
            _nombre = IO.Path.GetFileName(fields(0))
            _atributos = fields(1)
            _path = fields(2)
            _size = CInt(fields(3))
            _estado = TipoUpdate.Pendiente
            If _atributos <= _Definitions.cabVersion Then
                _estado = TipoUpdate.Instalado
            End If
            ' A folder that is missing or outside the temporary folder gives way to the latter.
            If Not (IO.Directory.Exists(_path)) OrElse Not IO.Path.GetFullPath(_path).StartsWith(IO.Path.GetFullPath(_Definitions.PathTemp & "\")) Then
                _path = _Definitions.PathTemp & "\"
            End If
        End Sub

        Public Property nombre() As String
            Get
                Return _nombre
            End Get
            Set(ByVal Value As String)
                _nombre = Value
            End Set
        End Property
        Public Property atributos() As String
            Get
                Return _atributos
            End Get
            Set(ByVal Value As String)
                _atributos = Value
            End Set
        End Property
        Public Property path() As String
            Get
                Return _path
            End Get
            Set(ByVal Value As String)
                _path = Value
            End Set
        End Property
        Public Property size() As Integer
            Get
                Return _size
            End Get
            Set(ByVal Value As Integer)
                _size = Value
            End Set
        End Property
        Public Property estado() As TipoUpdate
            Get
                Return _estado
            End Get
            Set(ByVal Value As TipoUpdate)
                _estado = Value
            End Set
        End Property
        ''' <summary>
        ''' Display text for the state: Instalado for installed, N/D for pending, and empty for any
        ''' other value.
        ''' </summary>
        Public ReadOnly Property estadox() As String
            Get
                Select Case _estado
                    Case TipoUpdate.Instalado
                        Return "Instalado"
                    Case TipoUpdate.Pendiente
                        Return "N/D"
                    Case Else
                        Return ""
                End Select
            End Get
        End Property
    End Class

    Public Enum TipoUpdate
        Instalado = 0
        Pendiente = 1
    End Enum

    ''' <summary>
    ''' Base address for both the listing file and each package; updateFile appends the package name
    ''' to it.
    ''' </summary>
    Dim updateUrl As String = "http://updates.example/ewms/hh7900/updates/"
    Dim fileInfo As String = "FileInfo.txt"
    Public updateDevice As Boolean = False

    ''' <summary>
    ''' Downloads the listing file into PathTemp, replacing any earlier copy. It then returns an
    ''' InfoUpdate built from the first line with at least four fields, or Nothing when no line
    ''' qualifies. PathTemp must be set first. Only the first matching line is used, even if the
    ''' listing names more packages.
    ''' </summary>
    Public Function GetInfoUpdate() As InfoUpdate
        Try
            Dim request As System.Net.WebRequest
            Dim info As InfoUpdate = Nothing
            Dim line As String
            request = System.Net.WebRequest.Create(updateUrl & fileInfo)
            Using response As System.Net.WebResponse = request.GetResponse()
                Using reader As IO.Stream = response.GetResponseStream()
                    ' A VB array bound of 1024 gives 1025 bytes, so each read takes up to 1025
                    ' bytes.
                    Dim buffer As Byte() = New Byte(1024) {}
                    Dim count As Integer = reader.Read(buffer, 0, buffer.Length)

                    ' The old copy is deleted first because FileMode.CreateNew throws when the
                    ' file already exists.
                    If IO.File.Exists(_Definitions.PathTemp & "\" & fileInfo) Then
                        IO.File.Delete(_Definitions.PathTemp & "\" & fileInfo)
                    End If

                    Using fileStream As IO.FileStream = New IO.FileStream(_Definitions.PathTemp & "\" & fileInfo, IO.FileMode.CreateNew, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
                        While (count > 0)
                            fileStream.Write(buffer, 0, count)
                            count = reader.Read(buffer, 0, buffer.Length)
                        End While
                    End Using

                    Using objReader As System.IO.StreamReader = IO.File.OpenText(_Definitions.PathTemp & "\" & fileInfo)

                        While objReader.EndOfStream = False
                            line = objReader.ReadLine()
                            Dim fields As String() = line.Split(";"c)
                            ' More than three fields means at least four, the number of fields the
                            ' parsing constructor indexes.
                            If fields.Length > 3 Then
                                info = New _Update.InfoUpdate(line)
                                Exit While
                            End If
                        End While
                    End Using
                    Return info
                End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Streams the package named by o from the update address into o.path followed by o.nombre,
    ''' replacing any existing file. It reports progress in units of 1000 bytes on the given bar and
    ''' label. It runs on the calling thread, so the form only repaints through the explicit
    ''' Refresh.
    ''' </summary>
    Public Sub updateFile(ByVal o As _Update.InfoUpdate, ByRef ProgressBarParcial As ProgressBar, ByRef label As Label)
        Try
            ProgressBarParcial.Value = 0
            ' Maximum is counted in thousands of bytes and rounded by CInt; for example, a size of
            ' 2600 gives 3.
            ProgressBarParcial.Maximum = CInt(o.size / 1000)
            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(updateUrl & o.nombre)
            Using response As System.Net.WebResponse = request.GetResponse()
                Using reader As IO.Stream = response.GetResponseStream()
                    Dim buffer As Byte() = New Byte(1024) {}
                    Dim count As Integer = reader.Read(buffer, 0, buffer.Length)

                    If IO.File.Exists(o.path & o.nombre) Then
                        IO.File.Delete(o.path & o.nombre)
                    End If

                    Using fileStream As IO.FileStream = New IO.FileStream(o.path & o.nombre, IO.FileMode.CreateNew, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
                        Dim kilobytesWritten As Double
                        While (count > 0)
                            fileStream.Write(buffer, 0, count)
                            ' Kept as a Double so that fractions of a thousand add up. After one
                            ' full 1025-byte read it is 1.025, which is shown as 1.
                            kilobytesWritten = kilobytesWritten + count / 1000
                            count = reader.Read(buffer, 0, buffer.Length)
                            ' Value is only updated while it stays within Maximum, since a
                            ' progress bar rejects a Value above it. If more data arrives than the
                            ' size promised, the bar stays at its last in-range value.
                            If kilobytesWritten <= ProgressBarParcial.Maximum Then
                                ProgressBarParcial.Value = CInt(kilobytesWritten)
                            End If
                            ' The label shows the name, a line break and the progress, such as
                            ' "Descargando 1 KB de 3 KB". Refresh forces an immediate repaint
                            ' inside the loop.
                            label.Text = String.Format("{0}{1}Descargando {2} KB de {3} KB", o.nombre, vbCrLf, ProgressBarParcial.Value, ProgressBarParcial.Maximum)
                            label.Refresh()
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Module
