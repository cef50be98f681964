''' <summary>
''' Formats ticket text and hands each job to the printer's driver: CFPrinterASCII or
''' HoneywellPrinter.
''' </summary>
Public Class Printing

    Public Enum Align
        Left
        Center
        Right
    End Enum

    ''' <summary>
    ''' Port types kept as text in PmImpresoraBE.tipoPuerto, so they compare with Strings.
    ''' </summary>
    Public Class TipoPuerto
        Public Const IrDA As String = "IrDA"
        Public Const Bluetooth As String = "Bluetooth"
    End Class

    ''' <summary>
    ''' Pads or cuts text to exactly width characters, placed as aligned. A piece that does not end
    ''' its line keeps its last character blank, so it never runs into the next column.
    ''' </summary>
    Public Shared Function FormatString(ByVal text As String, ByVal width As Integer, ByVal alignment As Align, ByVal endOfLine As Boolean) As String
        Dim room As Integer = width
        If Not endOfLine Then
            room = width - 1
        End If
        If room < 0 Then
            room = 0
        End If
        If text.Length > room Then
            text = text.Substring(0, room)
        End If
        Select Case alignment
            Case Align.Right
                text = text.PadLeft(room)
            Case Align.Center
                text = text.PadLeft(text.Length + (room - text.Length) \ 2).PadRight(room)
            Case Else
                text = text.PadRight(room)
        End Select
        Return text.PadRight(width)
    End Function

    Public Shared Function GetLine(ByVal c As Char, ByVal width As Integer) As String
        Return New String(c, width)
    End Function

    Public Sub TestPage(ByVal printer As PmImpresoraBE)
        If printer.driver = "Honeywell" Then
            Dim honeywell As New HoneywellPrinter(printer.PageWidth, printer.tipoPuerto)
            honeywell.TestPage()
        Else
            Dim ascii As New CFPrinterASCII(printer.PageWidth, printer.puerto)
            ascii.TestPage()
        End If
    End Sub

    Public Sub PrintSalesOrder(ByVal printer As PmImpresoraBE, ByVal order As TSLS_SALES_ORDERS, ByVal copies As Integer)
        If printer.driver = "Honeywell" Then
            Dim honeywell As New HoneywellPrinter(printer.PageWidth, printer.tipoPuerto)
            honeywell.print(order, copies)
        Else
            Dim ascii As New CFPrinterASCII(printer.PageWidth, printer.puerto)
            ascii.Print(order, copies)
        End If
    End Sub

End Class
