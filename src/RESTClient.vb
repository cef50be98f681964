''' <summary>
''' Client of the REST server at _Definitions.EndPoint. Bodies are JSON in UTF-8; a refused call
''' throws an exception with the server's text, translated through Excepciones when it is known.
''' </summary>
Public Class RESTClient

    ''' <summary>
    ''' The password travels as Util.GetSHA1(password), never as typed. The answer must be a JSON
    ''' object whose userId converts to Long; a refused login throws from Send with the server's
    ''' text.
    ''' </summary>
    Public Function Login(ByVal user As String, ByVal password As String) As Long
        Dim o As New JObject
        o("userName") = user
        o("password") = Util.GetSHA1(password)
        Return CType(JObject.Parse(Send("POST", "users/login", o.ToString()))("userId"), Long)
    End Function

    Public Function GetItemsByCriteria(ByVal criteria As String) As List(Of VMTN_ITEMS_VO2)
        Dim items As New List(Of VMTN_ITEMS_VO2)
        ' Uri.EscapeDataString keeps characters such as spaces, & or ? from breaking the query, so
        ' "a&b" goes as "a%26b". Each element of the returned array must be a JObject, or the
        ' loop's cast fails.
        For Each o As JObject In JArray.Parse(Send("GET", "items?criteria=" & Uri.EscapeDataString(criteria), Nothing))
            items.Add(New VMTN_ITEMS_VO2(o))
        Next
        Return items
    End Function

    Public Function GetStockCountingByUser(ByVal userId As Long) As List(Of TSTK_STOCK_COUNTING)
        Dim countings As New List(Of TSTK_STOCK_COUNTING)
        ' The Long is concatenated as its decimal text, which needs no escaping.
        For Each o As JObject In JArray.Parse(Send("GET", "stockcountings?userId=" & userId, Nothing))
            countings.Add(New TSTK_STOCK_COUNTING(o))
        Next
        Return countings
    End Function

    ''' <summary>
    ''' Returns Nothing when the counting holds no line for the criteria.
    ''' </summary>
    Public Function GetStockCountingLine(ByVal stcId As Long, ByVal criteria As String) As TSTK_STOCK_COUNTING_LINES
        ' The true flag makes Send return Nothing on a 404 instead of throwing; every other
        ' refusal still throws.
        Dim text As String = Send("GET", "stockcountings/" & stcId & "/lines?criteria=" & Uri.EscapeDataString(criteria), Nothing, True)
        If text Is Nothing Then
            Return Nothing
        End If
        Return New TSTK_STOCK_COUNTING_LINES(JObject.Parse(text))
    End Function

    Public Sub SetCountingQtyCount(ByVal organizationId As Long, ByVal sclId As Long, ByVal storageBin As String, ByVal hu As String, ByVal count As Integer, ByVal qty As Decimal, ByVal userName As String)
        Dim o As New JObject
        o("organizationId") = organizationId
        o("storageBin") = storageBin
        o("hu") = hu
        o("count") = count
        o("qty") = qty
        o("userName") = userName
        ' The count number, quantity and bin go in the body under the server's field names, and
        ' the line id goes in the path; the answer's text is ignored.
        Send("POST", "stockcountings/lines/" & sclId & "/count", o.ToString())
    End Sub

    Public Function GetDocumentTypesListItems(ByVal categoryId As Long) As List(Of ListItemDto)
        ' Both list lookups share GetListItems, which turns each object of the returned JSON array
        ' into one ListItemDto.
        Return GetListItems("documenttypes?categoryId=" & categoryId)
    End Function

    Public Function GetCustomerListItems(ByVal criteria As String) As List(Of ListItemDto)
        Return GetListItems("customers?criteria=" & Uri.EscapeDataString(criteria))
    End Function

    ''' <summary>
    ''' Returns the document number that the server gave the order.
    ''' </summary>
    Public Function CreateSalesOrder(ByVal order As TSLS_SALES_ORDERS) As String
        ' The whole order is serialized by Json.NET as it stands; only the docNumber field of the
        ' answer is read.
        Return CType(JObject.Parse(Send("POST", "salesorders", JsonConvert.SerializeObject(order)))("docNumber"), String)
    End Function

    Public Sub SendMessage(ByVal message As Message)
        Dim o As New JObject
        o("subject") = message.subject
        o("text") = message.text
        Send("POST", "messages", o.ToString())
    End Sub

    Public Function TestConnection() As String
        ' Returns the server's raw text so the caller can show it; an unreachable server throws
        ' from Send.
        Return Send("GET", "test", Nothing)
    End Function

    Private Function GetListItems(ByVal resource As String) As List(Of ListItemDto)
        Dim items As New List(Of ListItemDto)
        For Each o As JObject In JArray.Parse(Send("GET", resource, Nothing))
            items.Add(New ListItemDto(o))
        Next
        Return items
    End Function

    ''' <summary>
    ''' Sends body (Nothing for none) and returns the answer's text. With notFoundIsNothing, a 404
    ''' answer returns Nothing instead of throwing.
    ''' </summary>
    Private Function Send(ByVal method As String, ByVal resource As String, ByVal body As String, Optional ByVal notFoundIsNothing As Boolean = False) As String
        Dim request As HttpWebRequest = CType(WebRequest.Create(_Definitions.EndPoint & resource), HttpWebRequest)
        request.Method = method
        request.Timeout = _Definitions.TimeOutServices
        request.Accept = "application/json"
        ' Without a body, as for every GET here, no content type is set and no request stream is
        ' opened. ContentLength is the UTF-8 byte count, not the character count; "ñ" counts as 2.
        If body IsNot Nothing Then
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
            request.ContentType = "application/json; charset=utf-8"
            request.ContentLength = bytes.Length
            Using stream As Stream = request.GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Try
            ' The Using blocks close the reader and the response even though Return leaves from
            ' inside them.
            Using response As WebResponse = request.GetResponse()
                Using reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
                    Return reader.ReadToEnd()
                End Using
            End Using
        Catch ex As WebException When ex.Response IsNot Nothing
            Dim response As HttpWebResponse = CType(ex.Response, HttpWebResponse)
            ' Nothing is returned only when the caller asked for it and the status is 404; any
            ' other status falls through to the throw.
            If notFoundIsNothing And response.StatusCode = HttpStatusCode.NotFound Then
                Return Nothing
            End If
            Dim text As String
            Using reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
                text = reader.ReadToEnd()
            End Using
            ' The server's text is used as the key: a known one is replaced by Excepciones'
            ' message, and an unknown one is thrown as received. The status code is not passed on.
            If Excepciones.Contains(text) Then
                text = Excepciones.GetMessage(text)
            End If
            Throw New Exception(text)
        End Try
    End Function

End Class
