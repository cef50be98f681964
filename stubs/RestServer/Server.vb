' Stand-in for the REST server of BradeDex and for its update server. It answers the resources that
' RESTClient calls, working on data it keeps in memory, seeded from seed.json in its folder; the
' update files are served from the folder updates/ beside it. Every request is logged.
Public Class Server
    Private listener As New HttpListener()
    Private data As JObject
    Private updates As String

    ''' <summary>
    ''' The sales orders and the error reports received, in the order they came.
    ''' </summary>
    Public Orders As New JArray()
    Public Messages As New JArray()

    Public Sub New(ByVal folder As String)
        data = JObject.Parse(File.ReadAllText(Path.Combine(folder, "seed.json")))
        updates = Path.Combine(folder, "updates")
    End Sub

    ''' <summary>
    ''' Listens on every host name of the port, so that requests sent through a proxy for the
    ''' update server's address reach it too.
    ''' </summary>
    Public Sub Start(ByVal port As Integer)
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Dim worker As New Thread(AddressOf Serve)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Private Sub Serve()
        While True
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim status As Integer = 200
            Dim body As Byte()
            Try
                SyncLock data
                    body = Answer(context.Request, status)
                End SyncLock
            Catch ex As Exception
                status = 500
                body = Encoding.UTF8.GetBytes(ex.Message)
            End Try
            Console.WriteLine("{0:HH:mm:ss} {1} {2} -> {3}", Now, context.Request.HttpMethod, context.Request.Url, status)
            Try
                context.Response.StatusCode = status
                context.Response.ContentLength64 = body.Length
                context.Response.OutputStream.Write(body, 0, body.Length)
                context.Response.Close()
            Catch ex As Exception
                Console.WriteLine("  answer not sent: {0}", ex.Message)
            End Try
        End While
    End Sub

    Private Function Answer(ByVal request As HttpListenerRequest, ByRef status As Integer) As Byte()
        Dim route As String = request.HttpMethod & " " & request.Url.AbsolutePath.Trim("/"c)
        Dim parts As String() = request.Url.AbsolutePath.Trim("/"c).Split("/"c)
        Dim body As JObject = Nothing
        If request.HttpMethod = "POST" Then
            Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
                body = JObject.Parse(reader.ReadToEnd())
            End Using
        End If
        Dim criteria As String = request.QueryString("criteria")
        Dim result As JToken

        If request.HttpMethod = "GET" AndAlso parts.Length > 1 AndAlso parts(parts.Length - 2) = "updates" Then
            Dim file As String = Path.Combine(updates, parts(parts.Length - 1))
            If Not IO.File.Exists(file) Then
                Return Refuse(status, 404, "Not Found")
            End If
            Return IO.File.ReadAllBytes(file)
        ElseIf route = "GET test" Then
            Return Encoding.UTF8.GetBytes(String.Format("BradeDex REST stand-in {0:yyyy-MM-dd HH:mm:ss}", Now))
        ElseIf route = "POST users/login" Then
            For Each user As JObject In data("users")
                If CStr(user("userName")) = CStr(body("userName")) And CStr(user("password")) = CStr(body("password")) Then
                    result = New JObject(New JProperty("userId", user("userId")))
                    Return Encoding.UTF8.GetBytes(result.ToString())
                End If
            Next
            Return Refuse(status, 401, "USR-002 Usuario o clave incorrectos")
        ElseIf route = "GET items" Then
            result = New JArray(From item In data("items") Where Holds(item, criteria, "citmCode", "citmReference", "citmName"))
        ElseIf route = "GET stockcountings" Then
            Dim userId As Long = CLng(request.QueryString("userId"))
            result = New JArray(From counting In data("stockCountings") Where CLng(counting("cstcCounter1Id")) = userId Or CLng(counting("cstcCounter2Id")) = userId)
        ElseIf parts.Length = 3 AndAlso route = "GET stockcountings/" & parts(1) & "/lines" Then
            result = (From line In data("stockCountingLines") Where CStr(line("csclCountingId")) = parts(1) And (String.Equals(CStr(line("csclItemCode")), criteria, StringComparison.OrdinalIgnoreCase) Or String.Equals(CStr(line("csclItemReference")), criteria, StringComparison.OrdinalIgnoreCase))).FirstOrDefault()
            If result Is Nothing Then
                Return Refuse(status, 404, "SCL-001 El codigo no pertenece al conteo")
            End If
        ElseIf parts.Length = 4 AndAlso route = "POST stockcountings/lines/" & parts(2) & "/count" Then
            result = Count(parts(2), body, status)
            If status <> 200 Then
                Return Encoding.UTF8.GetBytes(CStr(result))
            End If
        ElseIf route = "GET documenttypes" Then
            result = New JArray(From type In data("documentTypes") Where CStr(type("categoryId")) = request.QueryString("categoryId") Select Pair(type("id"), type("name")))
        ElseIf route = "GET customers" Then
            result = New JArray(From customer In data("customers") Where Holds(customer, criteria, "code", "name") Select Pair(customer("id"), customer("name")))
        ElseIf route = "POST salesorders" Then
            result = CreateSalesOrder(body, status)
            If status <> 200 Then
                Return Encoding.UTF8.GetBytes(CStr(result))
            End If
        ElseIf route = "POST messages" Then
            Messages.Add(body)
            Console.WriteLine("  message: {0}{1}{2}", body("subject"), vbLf, body("text"))
            result = New JObject(New JProperty("received", Messages.Count))
        Else
            Return Refuse(status, 404, "Not Found")
        End If
        Return Encoding.UTF8.GetBytes(result.ToString())
    End Function

    ''' <summary>
    ''' Stores qty as count 1 or 2 of the line and sets the counting's progress to the share of its
    ''' lines that have been counted.
    ''' </summary>
    Private Function Count(ByVal sclId As String, ByVal body As JObject, ByRef status As Integer) As JToken
        Dim line As JToken = (From l In data("stockCountingLines") Where CStr(l("csclId")) = sclId).FirstOrDefault()
        If line Is Nothing Then
            status = 404
            Return "SCL-001 La linea no existe"
        End If
        Dim pass As Integer = CInt(body("count"))
        If pass <> 1 And pass <> 2 Then
            status = 400
            Return "SCL-002 Conteo no valido"
        End If
        line("csclQtyCount" & pass) = body("qty")
        line("csclItemCounted") = "Y"
        Dim lines = (From l In data("stockCountingLines") Where CStr(l("csclCountingId")) = CStr(line("csclCountingId"))).ToList()
        Dim counting As JToken = (From c In data("stockCountings") Where CStr(c("cstcId")) = CStr(line("csclCountingId"))).First()
        counting("cstcProgress") = Math.Round(100D * lines.Where(Function(l) CStr(l("csclItemCounted")) = "Y").Count() / lines.Count, 2)
        Return line
    End Function

    ''' <summary>
    ''' Checks the customer, the document type and the lines, then numbers the order with the next
    ''' number of its document type and keeps it.
    ''' </summary>
    Private Function CreateSalesOrder(ByVal order As JObject, ByRef status As Integer) As JToken
        status = 400
        Dim document As JObject = order("TDCT_DOCUMENTS")
        If Not data("customers").Any(Function(c) CLng(c("id")) = CLng(order("SLO_CUSTOMER_ID"))) Then
            Return "SLO-001 El cliente no existe"
        End If
        Dim type As JToken = (From t In data("documentTypes") Where CLng(t("id")) = CLng(document("DOC_DOCTYPE_ID"))).FirstOrDefault()
        If type Is Nothing Then
            Return "SLO-002 El tipo de documento no existe"
        End If
        If document("TDCT_DOCUMENT_LINES").Count() = 0 Then
            Return "SLO-003 El pedido no contiene items"
        End If
        For Each line As JToken In document("TDCT_DOCUMENT_LINES")
            If Not data("items").Any(Function(i) CLng(i("citmId")) = CLng(line("DCL_ITEM_ID"))) Or CDec(line("DCL_QTY")) <= 0 Then
                Return "SLO-004 Linea no valida: " & CStr(line("DCL_ITEM_NAME"))
            End If
        Next
        status = 200
        type("lastNumber") = CLng(type("lastNumber")) + 1
        document("DOC_NUMBER") = CStr(type("prefix")) & CLng(type("lastNumber")).ToString("000000")
        Orders.Add(order)
        Return New JObject(New JProperty("docNumber", document("DOC_NUMBER")))
    End Function

    Private Shared Function Holds(ByVal o As JToken, ByVal criteria As String, ByVal ParamArray keys As String()) As Boolean
        Return keys.Any(Function(k) CStr(o(k)).IndexOf(If(criteria, ""), StringComparison.OrdinalIgnoreCase) >= 0)
    End Function

    Private Shared Function Pair(ByVal key As JToken, ByVal value As JToken) As JObject
        Return New JObject(New JProperty("key", CStr(key)), New JProperty("value", value))
    End Function

    Private Shared Function Refuse(ByRef status As Integer, ByVal code As Integer, ByVal text As String) As Byte()
        status = code
        Return Encoding.UTF8.GetBytes(text)
    End Function
End Class
