''' <summary>
''' Stand-in for the maker's licence check, which can't be had here. No key is made or accepted:
''' checkKey always refuses, so the shareware limits stay in force.
''' </summary>
Public Class clsLicense

    Public Function checkKey() As Boolean
        Return False
    End Function

    Public ReadOnly Property LicenseComment() As String
        Get
            Return ""
        End Get
    End Property

End Class
