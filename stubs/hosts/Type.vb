''' <summary>
''' Stand-in for Type.GetTypeFromProgID, which Mono doesn't implement: looks up the class beside the
''' program whose ProgId attribute is progID. VB finds this global Type before System.Type.
''' </summary>
Public Class Type

    Public Shared Function GetTypeFromProgID(ByVal progID As String) As System.Type
        For Each strFile As String In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            Dim strExt As String = IO.Path.GetExtension(strFile).ToLower
            If strExt <> ".dll" AndAlso strExt <> ".exe" Then
                Continue For
            End If
            Dim asm As Reflection.Assembly
            Try
                asm = Reflection.Assembly.LoadFrom(strFile)
            Catch ex As BadImageFormatException
                Continue For
            End Try
            For Each t As System.Type In asm.GetExportedTypes
                For Each attr As System.Runtime.InteropServices.ProgIdAttribute In t.GetCustomAttributes(GetType(System.Runtime.InteropServices.ProgIdAttribute), False)
                    If String.Equals(attr.Value, progID, StringComparison.OrdinalIgnoreCase) Then
                        Return t
                    End If
                Next
            Next
        Next
        Return Nothing
    End Function

End Class
