Namespace Runtime.InteropServices

    ''' <summary>
    ''' Stand-in for Marshal.ReleaseComObject, which throws on Mono for any object that is not COM.
    ''' No COM objects exist here, so there is nothing to release.
    ''' </summary>
    Public Class Marshal

        Public Shared Function ReleaseComObject(ByVal o As Object) As Integer
            Return 0
        End Function

    End Class

End Namespace
