''' <summary>
''' Stand-in for the PDF reader program. Called as "/p /t /n /s FILE PRINTER DRIVER PORT" it prints
''' one line saying what it was asked to print, and exits.
''' </summary>
Module Reader

    Function Main(ByVal args() As String) As Integer
        Dim values As New Collections.Generic.List(Of String)
        For Each arg As String In args
            ' Switches are a slash and one letter; a path may start with a slash too.
            If Not (arg.Length = 2 AndAlso arg.StartsWith("/")) Then
                values.Add(arg)
            End If
        Next
        If values.Count = 0 Then
            Return 1
        End If
        values.AddRange({"", "", ""})
        Console.WriteLine("PdfReader: " & values(0) & " printer " & values(1) & " driver " & values(2) & " port " & values(3))
        Return 0
    End Function

End Module
