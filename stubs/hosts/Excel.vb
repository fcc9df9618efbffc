Namespace Excel

    ''' <summary>
    ''' Stand-in for Excel's automation object (ProgID Excel.Application), with the members AllPrint
    ''' calls. Each form-feed part of the file is a sheet of one page.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Property Version As String = "16.0"
        Public Property DisplayAlerts As Boolean = True
        Public Property FeatureInstall As Integer = 1
        Public Property EnableEvents As Boolean = True
        Public Property AutomationSecurity As Integer = 1
        Public ReadOnly Property Workbooks As Workbooks

        Friend Property ActiveWorkbook As Workbook

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        ''' <summary>Only GET.DOCUMENT(50), the page count of the active sheet, is known.</summary>
        Public Function ExecuteExcel4Macro(ByVal [String] As String) As Object
            ' Only this one macro is answered here, and any other text throws
            ' NotSupportedException; Excel itself evaluates any XLM macro string.
            If [String] <> "GET.DOCUMENT(50)" Then
                Throw New NotSupportedException([String])
            End If
            Return ActiveWorkbook.ActiveSheet.PageCount
        End Function

        ''' <summary>
        ''' Quit does nothing here, while Excel closes the application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly m_app As Application

        Friend Sub New(ByVal app As Application)
            m_app = app
        End Sub

        Public Function Open(ByVal FileName As String, Optional ByVal UpdateLinks As Object = Nothing, _
                             Optional ByVal [ReadOnly] As Object = Nothing, _
                             Optional ByVal IgnoreReadOnlyRecommended As Object = Nothing) As Workbook
            m_app.ActiveWorkbook = New Workbook(FileName)
            Return m_app.ActiveWorkbook
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property FullName As String
        Public ReadOnly Property Worksheets As New List(Of Worksheet)
        Public Property ActiveSheet As Worksheet
        Public Property Saved As Boolean = True

        Friend Sub New(ByVal path As String)
            FullName = path
            Dim sheets() As String = ReadPages(path)
            For i As Integer = 1 To sheets.Length
                Worksheets.Add(New Worksheet(Me, i))
            Next
            ActiveSheet = Worksheets(0)
        End Sub

        ''' <summary>Prints the workbook's pages From to To (all when not given).</summary>
        Public Sub PrintOut(Optional ByVal From As Integer = 1, Optional ByVal [To] As Integer = 0, Optional ByVal Copies As Integer = 1)
            PrintRange("Excel", FullName, "pages", From, [To], Worksheets.Count, Copies)
        End Sub

        ''' <summary>
        ''' Close ignores SaveChanges here; Excel closes the workbook and saves it when SaveChanges
        ''' is True.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Boolean = False)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly m_book As Workbook
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Name As String
        Public ReadOnly Property Visible As Boolean = True
        Public ReadOnly Property PageCount As Integer = 1

        Friend Sub New(ByVal book As Workbook, ByVal index As Integer)
            m_book = book
            Me.Index = index
            Name = "Sheet" & index
        End Sub

        Public Sub [Select]()
            m_book.ActiveSheet = Me
        End Sub

        Public Sub PrintOut(Optional ByVal Copies As Integer = 1)
            PrintLine("Excel", m_book.FullName, "sheet " & Name, Copies)
        End Sub
    End Class

End Namespace
