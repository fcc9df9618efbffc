''' <summary>
''' The plain document model the host-program stand-ins share: a document is a text file and a form
''' feed starts the next page (Excel: sheet; PowerPoint: slide; Visio: page). A file holding a NUL
''' byte is not text, and opening it raises an error, as the real program refuses a broken file.
''' Each print call writes one line to standard output.
''' </summary>
Public Module StubDocument

    Public Function ReadPages(ByVal path As String) As String()
        Dim text As String = IO.File.ReadAllText(path)
        If text.Contains(ChrW(0)) Then
            Throw New IO.InvalidDataException("Cannot open " & path)
        End If
        Return text.Split(ChrW(12))
    End Function

    ''' <summary>The default printer at this moment, as CUPS reports it.</summary>
    Public Function DefaultPrinter() As String
        Dim info As New Diagnostics.ProcessStartInfo("lpstat", "-d")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Diagnostics.Process = Diagnostics.Process.Start(info)
            Dim text As String = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return text.Substring(text.IndexOf(":"c) + 1).Trim
        End Using
    End Function

    ''' <summary>Writes the print line: program, file, what was printed, copies and printer.</summary>
    Public Sub PrintLine(ByVal program As String, ByVal file As String, ByVal what As String, ByVal copies As Integer)
        Console.WriteLine(program & ": " & file & " " & what & " copies " & copies & " printer " & DefaultPrinter())
    End Sub

    ''' <summary>Prints pages first to last (1-based, clipped to count); nothing when first is past the end.</summary>
    Public Sub PrintRange(ByVal program As String, ByVal file As String, ByVal unit As String, _
                          ByVal first As Integer, ByVal last As Integer, ByVal count As Integer, ByVal copies As Integer)
        If first < 1 Then first = 1
        If last < 1 OrElse last > count Then last = count
        If first > last Then
            Return
        End If
        PrintLine(program, file, unit & " " & first & "-" & last, copies)
    End Sub

End Module
