Namespace Word

    ''' <summary>
    ''' Stand-in for Word's automation object (ProgID Word.Application), with the members AllPrint
    ''' calls. A document is one section; its pages come from StubDocument.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("Word.Application")>
    Public Class Application
        Public Property Version As String = "16.0"
        Public Property DisplayAlerts As Boolean = True
        Public Property FeatureInstall As Integer = 1
        Public Property AutomationSecurity As Integer = 1
        Public ReadOnly Property Options As New Options
        Public ReadOnly Property Documents As Documents

        Public Sub New()
            Documents = New Documents(Me)
        End Sub

        Friend Property ActiveDocument As Document

        ''' <summary>Prints the active document: all pages, or Pages "start-end" when Range is 4.</summary>
        Public Sub PrintOut(Optional ByVal Range As Integer = 0, Optional ByVal Pages As String = "", Optional ByVal Copies As Integer = 1)
            Dim first As Integer = 1
            Dim last As Integer = ActiveDocument.PageCount
            If Range = 4 Then
                Dim parts() As String = Pages.Split("-"c)
                first = CInt(parts(0))
                last = CInt(parts(parts.Length - 1))
            End If
            PrintRange("Word", ActiveDocument.FullName, "pages", first, last, ActiveDocument.PageCount, Copies)
        End Sub

        ''' <summary>
        ''' Quit does nothing and ignores SaveChanges here, while Word closes and saves when
        ''' SaveChanges is True.
        ''' </summary>
        Public Sub Quit(Optional ByVal SaveChanges As Boolean = False)
        End Sub
    End Class

    Public Class Options
        Public Property PrintBackground As Boolean = True
    End Class

    Public Class Documents
        Private ReadOnly m_app As Application

        Friend Sub New(ByVal app As Application)
            m_app = app
        End Sub

        Public Function Open(ByVal FileName As String, Optional ByVal [ReadOnly] As Boolean = False) As Document
            m_app.ActiveDocument = New Document(FileName)
            Return m_app.ActiveDocument
        End Function
    End Class

    Public Class Document
        Public ReadOnly Property FullName As String
        Public ReadOnly Property PageCount As Integer
        Public Property Saved As Boolean = True
        Public ReadOnly Property Sections As New List(Of Section)

        Friend Sub New(ByVal path As String)
            FullName = path
            PageCount = ReadPages(path).Length
            Sections.Add(New Section(1, PageCount))
        End Sub

        ''' <summary>
        ''' Repaginate does nothing here, because page counts are fixed when the file is read.
        ''' </summary>
        Public Sub Repaginate()
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Section
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Range As Range

        Friend Sub New(ByVal index As Integer, ByVal lastPage As Integer)
            Me.Index = index
            Range = New Range(lastPage)
        End Sub
    End Class

    Public Class Range
        Private ReadOnly m_lastPage As Integer

        Friend Sub New(ByVal lastPage As Integer)
            m_lastPage = lastPage
        End Sub

        ''' <summary>Type 3 (wdActiveEndPageNumber): the page the range ends on.</summary>
        Public Function Information(ByVal Type As Integer) As Integer
            ' Type is ignored here and the section's last page is returned every time; Word
            ' answers according to Type.
            Return m_lastPage
        End Function
    End Class

End Namespace
