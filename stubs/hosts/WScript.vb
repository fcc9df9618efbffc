Namespace WScript

    ''' <summary>
    ''' Stand-in for the Windows Script Host shell (ProgID WScript.Shell): CreateShortcut and Save
    ''' write the shortcut file, holding its target and arguments as text.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("WScript.Shell")>
    Public Class Shell
        Public Function CreateShortcut(ByVal PathLink As String) As Shortcut
            Return New Shortcut(PathLink)
        End Function
    End Class

    Public Class Shortcut
        Private ReadOnly m_strPath As String
        Public Property TargetPath As String = ""
        Public Property Arguments As String = ""

        Friend Sub New(ByVal path As String)
            m_strPath = path
        End Sub

        Public Sub Save()
            IO.File.WriteAllText(m_strPath, "TargetPath=" & TargetPath & vbLf & "Arguments=" & Arguments & vbLf)
        End Sub
    End Class

    ''' <summary>
    ''' Stand-in for the Windows Script Host network object (ProgID WScript.Network):
    ''' SetDefaultPrinter makes a CUPS queue the default with lpoptions.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("WScript.Network")>
    Public Class Network
        Public Sub SetDefaultPrinter(ByVal Printer As String)
            Dim info As New Diagnostics.ProcessStartInfo("lpoptions", "-d """ & Printer & """")
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            Using p As Diagnostics.Process = Diagnostics.Process.Start(info)
                p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then
                    Throw New ArgumentException("No such printer: " & Printer)
                End If
            End Using
        End Sub
    End Class

End Namespace
