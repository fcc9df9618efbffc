Namespace AcroExch

    ''' <summary>
    ''' Stand-in for Acrobat's document view (ProgID AcroExch.AVDoc), with the members AllPrint calls,
    ''' on the plain document model of StubDocument.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("AcroExch.AVDoc")>
    Public Class AVDoc
        Private m_doc As PDDoc

        ''' <summary>False when the file is not a document.</summary>
        Public Function Open(ByVal szFullPath As String, ByVal szTempTitle As String) As Boolean
            Try
                m_doc = New PDDoc(szFullPath)
                Return True
            Catch ex As IO.InvalidDataException
                Return False
            End Try
        End Function

        Public Function GetPDDoc() As PDDoc
            Return m_doc
        End Function

        ''' <summary>Prints 0-based pages nFirstPage to nLastPage.</summary>
        Public Function PrintPagesSilent(ByVal nFirstPage As Integer, ByVal nLastPage As Integer, ByVal nPSLevel As Integer, _
                                         ByVal bBinaryOk As Boolean, ByVal bShrinkToFit As Boolean) As Boolean
            PrintRange("Acrobat", m_doc.FullName, "pages", nFirstPage + 1, nLastPage + 1, m_doc.GetNumPages, 1)
            Return True
        End Function

        Public Function Close(ByVal bNoSave As Boolean) As Boolean
            m_doc = Nothing
            Return True
        End Function
    End Class

    Public Class PDDoc
        Public ReadOnly Property FullName As String
        Private ReadOnly m_iPages As Integer

        Friend Sub New(ByVal path As String)
            FullName = path
            m_iPages = ReadPages(path).Length
        End Sub

        Public Function GetNumPages() As Integer
            Return m_iPages
        End Function
    End Class

End Namespace
