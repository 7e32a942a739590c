' Stand-in for the maker's library (ObredexCommon): CariKisit, the signed-in user's restriction on
' which customer cards (CARKART) he may see.
Namespace ObredexCommon

    Public Class CariKisit

        ''' <summary>
        ''' The SQL condition callers append after "WHERE 1=1 " on CARKART: "" when the user has no
        ''' restriction, otherwise " AND ..." built from the user's customer restrictions.
        ''' </summary>
        Public Shared Function Sorgu() As String
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
