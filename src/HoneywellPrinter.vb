' Prints order receipts and test pages by writing the text to a file under the temp path and
' starting a device tool chosen by port type: the IrDA tool, or otherwise the Bluetooth one. print
' takes the receipt lines from CFPrinterASCII.GetStringBuffer, joined with CRLF at a fixed 32
' columns. It repeats them once per copy with seven line breaks between copies and passes the
' result to Send. TestPage sends a page laid out at PageWidth.
Imports System.IO

Public Class HoneywellPrinter

    Dim py As Integer = 0
    Dim PageWidth As Integer
    Dim TipoPuerto As String

    Public Sub New(ByVal PageWidth As Integer, ByVal TipoPuerto As String)
        Me.PageWidth = PageWidth
        Me.TipoPuerto = TipoPuerto
    End Sub

    Public Sub TestPage()
        Try
            Send(GetTestPageBuffer(Me.PageWidth))
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub print(ByVal order As TSLS_SALES_ORDERS, ByVal copias As Integer)
        Try
            ' Order text is always 32 columns wide; PageWidth is used only by TestPage.
            Dim buffer As String = Me.GetStringBuffer(order, 32)
            Dim lineas As String = vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            Dim str As String = buffer
            Dim i As Integer
            ' The loop runs copias - 1 times, so 3 copies give buffer, breaks, buffer, breaks,
            ' buffer. A count of 0 or 1 gives a single copy.
            For i = 1 To copias - 1
                str = str & lineas & buffer
            Next
            Send(str)
        Catch ex As Exception
            ' A Win32Exception, such as a print tool that is missing or fails to start, or a failure
            ' whose message mentions one, is shown to the user instead of rethrown.
            If TypeOf ex Is System.ComponentModel.Win32Exception OrElse ex.Message.IndexOf("Win32Exception") >= 0 Then
                MessageBox.Show("No se pudo establecer comunicacion con la impresora", "Impresion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Else
                Throw ex
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Writes the text to a temporary file and hands it to the printing tool of the port type.
    ''' </summary>
    Private Sub Send(ByVal str As String)
        Directory.CreateDirectory(_Definitions.PathTemp & "\")
        ' Each send writes a new file named by the current tick count, and nothing here deletes
        ' it.
        Dim ticketPath As String = _Definitions.PathTemp & "\" & Now.Ticks.ToString
        Dim toolPath As String
        If Me.TipoPuerto = Printing.TipoPuerto.IrDA Then
            toolPath = "\Program Files\Power Tools\IrDAPrintCE.exe"
        Else
            toolPath = "\Program Files\Power Tools\BTPrint.exe"
        End If
        Using sw As New StreamWriter(ticketPath)
            sw.WriteLine(str)
            ' Flush puts the text on disk before the tool is started with the file path as its
            ' argument.
            sw.Flush()
            ' The tool runs on its own; its process object is released at once.
            Using tool As Process = Process.Start(toolPath, ticketPath)
            End Using
        End Using
    End Sub

    Public Shared Function GetTestPageBuffer(ByVal width As Short) As String
        Try
            Dim StringBuffer As String = String.Empty

            StringBuffer = StringBuffer & Printing.FormatString("MICROSOFT WINDOWS MOBILE", width, Printing.Align.Center, True) & vbCrLf
            StringBuffer = StringBuffer & vbCrLf
            StringBuffer = StringBuffer & Printing.FormatString("Test page", width, Printing.Align.Center, True) & vbCrLf
            StringBuffer = StringBuffer & Printing.GetLine("-"c, width)
            StringBuffer = StringBuffer & "Date: " & Now & vbCrLf
            StringBuffer = StringBuffer & Printing.GetLine("-"c, width) & vbCrLf

            Return StringBuffer

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Function GetStringBuffer(ByVal o As TSLS_SALES_ORDERS, ByVal width As Short) As String
        Try
            Dim lines As ArrayList = New CFPrinterASCII(width, Nothing).GetStringBuffer(o, width)
            ' A list item that is itself vbCrLf, as in the receipt layout, becomes two blank lines
            ' once joined: A, vbCrLf, B gives A CRLF CRLF CRLF B.
            Return String.Join(vbCrLf, lines.ToArray())

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function


End Class
