Namespace Visio

    ''' <summary>
    ''' Stand-in for Visio's windowless automation object (ProgID Visio.InvisibleApp), with the
    ''' members AllPrint calls. Each form-feed part of the file is a foreground page.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("Visio.InvisibleApp")>
    Public Class InvisibleApp
        Public Property Version As String = "16.0"
        Public Property EventsEnabled As Boolean = True
        Public ReadOnly Property Documents As New Documents

        ''' <summary>
        ''' Quit does nothing here, while Visio closes the instance.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Documents
        Public Function OpenEx(ByVal FileName As String, ByVal Flags As Integer) As Document
            Return New Document(FileName)
        End Function
    End Class

    Public Class Document
        Public ReadOnly Property FullName As String
        Public Property Saved As Boolean = True
        Private ReadOnly m_pages As New List(Of Page)

        Friend Sub New(ByVal path As String)
            FullName = path
            For i As Integer = 1 To ReadPages(path).Length
                m_pages.Add(New Page(Me, i))
            Next
        End Sub

        ''' <summary>A copy, so that pages can be deleted while it is walked.</summary>
        Public ReadOnly Property Pages As List(Of Page)
            Get
                Return New List(Of Page)(m_pages)
            End Get
        End Property

        Friend Sub Remove(ByVal page As Page)
            m_pages.Remove(page)
        End Sub

        Public Sub Print()
            PrintLine("Visio", FullName, "pages 1-" & m_pages.Count, 1)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Page
        Private ReadOnly m_doc As Document
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Name As String
        Public ReadOnly Property Background As Integer = 0
        Public Property BackPage As Object = Nothing

        Friend Sub New(ByVal doc As Document, ByVal index As Integer)
            m_doc = doc
            Me.Index = index
            Name = "Page-" & index
        End Sub

        Public Sub Print()
            PrintLine("Visio", m_doc.FullName, "page " & Name, 1)
        End Sub

        ''' <summary>
        ''' fRenumberPages is ignored here, so the remaining pages keep their names and Index; Visio
        ''' renumbers default page names when it is nonzero.
        ''' </summary>
        Public Sub Delete(ByVal fRenumberPages As Integer)
            m_doc.Remove(Me)
        End Sub
    End Class

End Namespace
