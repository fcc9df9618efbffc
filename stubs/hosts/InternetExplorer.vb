Namespace InternetExplorer

    ''' <summary>
    ''' Stand-in for Internet Explorer's automation object (ProgID InternetExplorer.Application), with
    ''' the members AllPrint calls: it loads a local file and prints it once per print command.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("InternetExplorer.Application")>
    Public Class Application
        Private m_strFile As String
        Public ReadOnly Property Busy As Boolean = False

        Public Sub Navigate(ByVal URL As String)
            If Not IO.File.Exists(URL) Then
                Throw New IO.FileNotFoundException(URL)
            End If
            m_strFile = URL
        End Sub

        ''' <summary>Print (6) is supported and enabled (1 Or 2) once a page is loaded.</summary>
        Public Function QueryStatusWB(ByVal cmdID As Integer) As Integer
            If cmdID = 6 AndAlso m_strFile IsNot Nothing Then
                Return 3
            End If
            Return 0
        End Function

        Public Sub ExecWB(ByVal cmdID As Integer, ByVal cmdexecopt As Integer)
            If cmdID = 6 Then
                PrintLine("IE", m_strFile, "page", 1)
            End If
        End Sub

        Public Sub Quit()
        End Sub
    End Class

End Namespace
