''' <summary>
''' Keeps the printers in the local database _Definitions.fileSdf, in a table that is created when
''' it is missing. The name identifies a printer; one printer at most is the default one.
''' </summary>
Public Class PrintersDao

    ''' <summary>
    ''' Shared by the SELECT queries and the INSERT; Query reads columns back by these names and
    ''' Execute binds a parameter for each, so a renamed column must change in all three places.
    ''' </summary>
    Private Const Columns As String = "nombre, driver, tipoPuerto, puerto, PageWidth, predeterminada"

    Public Function GetAll() As List(Of PmImpresoraBE)
        ' Each call opens its own connection, and that also creates the table if needed, so on a
        ' new file this returns an empty list rather than failing.
        Return Query("SELECT " & Columns & " FROM PRINTERS ORDER BY nombre")
    End Function

    ''' <summary>
    ''' Returns Nothing when no printer is the default one.
    ''' </summary>
    Public Function GetDefault() As PmImpresoraBE
        ' Execute sets 'N' on every other row whenever it writes 'S', so this normally finds one
        ' row; if there are several, the first one the reader returns wins.
        Dim printers As List(Of PmImpresoraBE) = Query("SELECT " & Columns & " FROM PRINTERS WHERE predeterminada = 'S'")
        If printers.Count = 0 Then
            Return Nothing
        End If
        Return printers(0)
    End Function

    Public Sub Insert(ByVal printer As PmImpresoraBE)
        ' nombre is the primary key, so inserting a name that already exists makes SQLite reject
        ' the statement with an exception.
        Execute("INSERT INTO PRINTERS (" & Columns & ") VALUES (@nombre, @driver, @tipoPuerto, @puerto, @PageWidth, @predeterminada)", printer)
    End Sub

    Public Sub Update(ByVal printer As PmImpresoraBE)
        ' The name selects the row and so cannot change here; an unknown name updates nothing and
        ' raises no error.
        Execute("UPDATE PRINTERS SET driver = @driver, tipoPuerto = @tipoPuerto, puerto = @puerto, PageWidth = @PageWidth, predeterminada = @predeterminada WHERE nombre = @nombre", printer)
    End Sub

    Public Sub Delete(ByVal printer As PmImpresoraBE)
        ' Execute checks the flag first, so deleting a printer whose object holds "S" also sets
        ' 'N' on every other row and leaves no default.
        Execute("DELETE FROM PRINTERS WHERE nombre = @nombre", printer)
    End Sub

    Public Sub SetDefault(ByVal printer As PmImpresoraBE)
        ' The caller's object is changed too; setting the flag here is also what makes Execute
        ' clear it from the other printers.
        printer.predeterminada = "S"
        Execute("UPDATE PRINTERS SET predeterminada = @predeterminada WHERE nombre = @nombre", printer)
    End Sub

    Private Function Open() As Mono.Data.Sqlite.SqliteConnection
        ' The caller owns the returned open connection and must dispose it; Query and Execute do
        ' so through Using.
        Dim connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & _Definitions.fileSdf)
        connection.Open()
        Using create As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE IF NOT EXISTS PRINTERS (nombre TEXT PRIMARY KEY, driver TEXT NOT NULL, tipoPuerto TEXT NOT NULL, puerto TEXT, PageWidth INTEGER NOT NULL, predeterminada TEXT NOT NULL)", connection)
            create.ExecuteNonQuery()
        End Using
        Return connection
    End Function

    Private Function Query(ByVal sql As String) As List(Of PmImpresoraBE)
        Dim printers As New List(Of PmImpresoraBE)
        Using connection As Mono.Data.Sqlite.SqliteConnection = Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand(sql, connection)
                Using reader As Mono.Data.Sqlite.SqliteDataReader = command.ExecuteReader()
                    While reader.Read()
                        ' A NULL puerto comes back as DBNull.Value, not Nothing or an empty
                        ' string, and goes to the constructor as it is.
                        printers.Add(New PmImpresoraBE(reader("nombre"), reader("driver"), reader("tipoPuerto"), reader("puerto"), reader("PageWidth"), reader("predeterminada")))
                    End While
                End Using
            End Using
        End Using
        Return printers
    End Function

    ''' <summary>
    ''' A printer saved as the default one first takes the flag from every other printer.
    ''' </summary>
    Private Sub Execute(ByVal sql As String, ByVal printer As PmImpresoraBE)
        Using connection As Mono.Data.Sqlite.SqliteConnection = Open()
            If printer.predeterminada = "S" Then
                Using clear As New Mono.Data.Sqlite.SqliteCommand("UPDATE PRINTERS SET predeterminada = 'N' WHERE nombre <> @nombre", connection)
                    clear.Parameters.AddWithValue("@nombre", printer.nombre)
                    clear.ExecuteNonQuery()
                End Using
            End If
            Using command As New Mono.Data.Sqlite.SqliteCommand(sql, connection)
                command.Parameters.AddWithValue("@nombre", printer.nombre)
                command.Parameters.AddWithValue("@driver", printer.driver)
                command.Parameters.AddWithValue("@tipoPuerto", printer.tipoPuerto)
                ' Nothing and "" are both stored as NULL, so a port saved as "" reads back through
                ' Query as DBNull.Value.
                command.Parameters.AddWithValue("@puerto", If(String.IsNullOrEmpty(printer.puerto), DBNull.Value, CObj(printer.puerto)))
                command.Parameters.AddWithValue("@PageWidth", printer.PageWidth)
                command.Parameters.AddWithValue("@predeterminada", printer.predeterminada)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
