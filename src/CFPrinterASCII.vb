''' <summary>
''' Lays out a sales order receipt or a test page as a list of text lines and prints it through
''' CFPrinter.PrintASCII. Print and TestPage each create a new PrintASCII from the width and port
''' kept by the constructor. They build the list with GetStringBuffer or GetTestPageBufferList and
''' pass it to Send with a copy count, which is 1 for the test page. HoneywellPrinter also calls
''' GetStringBuffer and joins the returned lines with CRLF.
''' </summary>
Public Class CFPrinterASCII

    Dim PageWidth As Integer
    Dim Puerto As String

    Public Sub New(ByVal PageWidth As Integer, ByVal Puerto As String)
        Me.PageWidth = PageWidth
        Me.Puerto = Puerto
    End Sub

    Public Sub TestPage()
        Try
            Dim mPrinter As New CFPrinter.PrintASCII(Me.PageWidth, Me.Puerto)

            Dim StringBuffer As ArrayList = Me.GetTestPageBufferList(Me.PageWidth)
            mPrinter.Send(StringBuffer, 1)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub Print(ByVal o As TSLS_SALES_ORDERS, ByVal copias As Integer)
        Try
            Dim mPrinter As New CFPrinter.PrintASCII(Me.PageWidth, Me.Puerto)

            Dim StringBuffer As ArrayList = Me.GetStringBuffer(o, Me.PageWidth)
            mPrinter.Send(StringBuffer, copias)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function GetTestPageBufferList(ByVal width As Short) As ArrayList
        Try
            Dim StringBuffer As New ArrayList

            StringBuffer.Add(Printing.FormatString("MICROSOFT WINDOWS MOBILE", width, Printing.Align.Center, True))
            StringBuffer.Add(vbCrLf)
            StringBuffer.Add(Printing.FormatString("Test page", width, Printing.Align.Center, True))
            StringBuffer.Add(Printing.GetLine("-"c, width))
            StringBuffer.Add("Date: " & Now)
            StringBuffer.Add(Printing.GetLine("-"c, width))

            Return StringBuffer
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Function GetStringBuffer(ByVal ticket As TSLS_SALES_ORDERS, ByVal width As Short) As ArrayList
        Try
            Dim StringBuffer As New ArrayList
            StringBuffer.Add(Printing.FormatString("TIENDA DE EJEMPLO", width, Printing.Align.Center, True))
            StringBuffer.Add(Printing.FormatString("CALLE FICTICIA 123", width, Printing.Align.Center, True))
            StringBuffer.Add(Printing.FormatString("Telefono(s) 00000 - 00000", width, Printing.Align.Center, True).ToUpper)
            StringBuffer.Add(vbCrLf)
            StringBuffer.Add("Pedido No. " & ticket.TDCT_DOCUMENTS.DOC_NUMBER)
            StringBuffer.Add("Fecha: " & Now)
            ' The customer line, and with it the read of TMTN_CUSTOMERS, is skipped when
            ' SLO_CUSTOMER_ID is 0.
            If ticket.SLO_CUSTOMER_ID <> 0 Then
                StringBuffer.Add("Cliente: " & ticket.TMTN_CUSTOMERS.CST_NAME)
            End If
            StringBuffer.Add(Printing.GetLine("-"c, width))
            Dim linea As String = String.Empty
            ' The header splits the width into two halves, and Int truncates the floating result
            ' of /. Width 32 gives 16 and 16. Width 33 also gives 16 and 16, so that header is 32
            ' columns wide.
            linea = linea & Printing.FormatString("Codigo", Int(width / 2), Printing.Align.Left, False)
            linea = linea & Printing.FormatString("Precio", Int(width / 2), Printing.Align.Left, False)
            StringBuffer.Add(linea)
            StringBuffer.Add(Printing.GetLine("-"c, width))
            Dim totalLinea As Double = 0
            For Each detalle As TDCT_DOCUMENT_LINES In ticket.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES
                StringBuffer.Add(detalle.DCL_ITEM_REFERENCE2 & " " & detalle.DCL_ITEM_NAME)
                linea = String.Empty
                ' Each item row has four fields sized in twelfths of the width, 2:4:2:4, and the
                ' first is left blank as an indent. Each share is truncated on its own, so width
                ' 32 gives 5, 10, 5, 10 for 30 columns. Width 48 gives 8, 16, 8, 16 and fills the
                ' line.
                linea = linea & Printing.FormatString(String.Empty, Int(width / 12 * 2), Printing.Align.Left, False).ToUpper
                linea = linea & Printing.FormatString(detalle.DCL_UNIT_PRICE.ToString("C"), Int(width / 12 * 4), Printing.Align.Right, False).ToUpper
                linea = linea & Printing.FormatString(("x" & detalle.DCL_QTY), Int(width / 12 * 2), Printing.Align.Center, False).ToUpper
                linea = linea & Printing.FormatString((detalle.DCL_QTY * detalle.DCL_UNIT_PRICE).ToString("C"), Int(width / 12 * 4), Printing.Align.Right, True).ToUpper
                StringBuffer.Add(linea)
                totalLinea = totalLinea + (detalle.DCL_QTY * detalle.DCL_UNIT_PRICE)
            Next

            StringBuffer.Add(Printing.GetLine("-"c, width))
            linea = String.Empty
            linea = linea & "TOTAL: "
            ' A positive total uses the custom pattern ##,##.##, which groups thousands and drops
            ' trailing zeros and a leading zero. So 1234.50 prints as 1,234.5 and 0.5 as .5, with
            ' separators from the current culture. A zero or negative total prints the fixed text
            ' $ 0,00.
            If totalLinea > 0 Then
                linea = linea & "$ " & totalLinea.ToString("##,##.##")
            Else
                linea = linea & "$ 0,00"
            End If
            StringBuffer.Add(linea)
            StringBuffer.Add(vbCrLf)
            ' This is a signature rule of width - 4 underscores centred in the full width, for
            ' example 28 underscores for width 32.
            StringBuffer.Add(Printing.FormatString(Printing.GetLine("_"c, width - 4), width, Printing.Align.Center, True))
            StringBuffer.Add(Printing.FormatString("Software de punto de venta", width, Printing.Align.Center, True))
            StringBuffer.Add(vbCrLf)
            Return StringBuffer
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

End Class
