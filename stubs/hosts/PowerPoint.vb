Namespace PowerPoint

    ''' <summary>
    ''' Stand-in for PowerPoint's automation object (ProgID PowerPoint.Application), with the members
    ''' AllPrint calls. Each form-feed part of the file is a slide.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("PowerPoint.Application")>
    Public Class Application
        Public Property Version As String = "16.0"
        Public Property FeatureInstall As Integer = 1
        Public Property AutomationSecurity As Integer = 1
        Public Property DisplayAlerts As Integer = 2
        Public ReadOnly Property Presentations As New Presentations

        ''' <summary>
        ''' Quit does nothing here, while PowerPoint closes the application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Presentations
        ''' <summary>
        ''' ReadOnly and WithWindow are ignored here; PowerPoint honours both, opening no window
        ''' when WithWindow is msoFalse.
        ''' </summary>
        Public Function Open(ByVal FileName As String, Optional ByVal [ReadOnly] As Integer = 0, _
                             Optional ByVal WithWindow As Integer = -1) As Presentation
            Return New Presentation(FileName)
        End Function
    End Class

    Public Class Presentation
        Public ReadOnly Property FullName As String
        Public ReadOnly Property Slides As New List(Of Slide)
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public Property Saved As Boolean = True

        Friend Sub New(ByVal path As String)
            FullName = path
            For i As Integer = 1 To ReadPages(path).Length
                Slides.Add(New Slide(i))
            Next
        End Sub

        ''' <summary>
        ''' Prints slides From to To; with neither given, the ranges of PrintOptions when RangeType is
        ''' 4 (ppPrintSlideRange), else all slides.
        ''' </summary>
        Public Sub PrintOut(Optional ByVal From As Integer = 0, Optional ByVal [To] As Integer = 0, Optional ByVal Copies As Integer = 1)
            If From = 0 AndAlso [To] = 0 AndAlso PrintOptions.RangeType = 4 Then
                For Each r As PrintRange In PrintOptions.Ranges
                    StubDocument.PrintRange("PowerPoint", FullName, "slides", r.Start, r.End, Slides.Count, Copies)
                Next
            Else
                StubDocument.PrintRange("PowerPoint", FullName, "slides", From, [To], Slides.Count, Copies)
            End If
        End Sub

        ''' <summary>
        ''' Close does nothing here, while PowerPoint closes the presentation.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class Slide
        Public ReadOnly Property SlideNumber As Integer
        Public ReadOnly Property Name As String

        Friend Sub New(ByVal number As Integer)
            SlideNumber = number
            Name = "Slide" & number
        End Sub
    End Class

    Public Class PrintOptions
        Public Property FitToPage As Integer
        Public Property PrintInBackground As Boolean
        Public Property NumberOfCopies As Integer
        Public Property Collate As Integer
        Public Property PrintColorType As Integer
        Public Property PrintHiddenSlides As Integer
        Public Property FrameSlides As Integer
        Public Property OutputType As Integer
        Public Property RangeType As Integer = 1
        Public ReadOnly Property Ranges As New PrintRanges
    End Class

    Public Class PrintRanges
        Inherits List(Of PrintRange)

        Public Sub ClearAll()
            Clear()
        End Sub

        Public Overloads Sub Add(ByVal Start As Integer, ByVal [End] As Integer)
            Add(New PrintRange With {.Start = Start, .End = [End]})
        End Sub
    End Class

    Public Class PrintRange
        Public Property Start As Integer
        Public Property [End] As Integer
    End Class

End Namespace
