' Stand-in for the device's print tools, \Program Files\Power Tools\IrDAPrintCE.exe and BTPrint.exe:
' start.sh puts this one program there under both names. The program hands each tool the path of a
' text file to print; the stand-in's printer is the file /Temp/<tool>.txt, to which it appends that
' text.
Module Program
    Sub Main(ByVal args As String())
        Dim file As String = args(0)
        ' Mono splits the argument as a shell does, so the path "\Temp\<ticks>" comes as "Temp<ticks>".
        If Not IO.File.Exists(file) Then
            file = IO.Path.Combine("/Temp", file.Substring("Temp".Length))
        End If
        Dim tool As String = IO.Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location)
        IO.File.AppendAllText(IO.Path.Combine("/Temp", tool & ".txt"), IO.File.ReadAllText(file))
    End Sub
End Module
