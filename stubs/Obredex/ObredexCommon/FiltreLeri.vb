' Stand-in for the maker's library (ObredexCommon): FiltreLeri, the connection the filter lookups
' use.
Namespace ObredexCommon

    Public Class FiltreLeri

        ''' <summary>Opens the filter connection (FrmTeklif calls it before loading its lookups).</summary>
        Public Shared Sub BaglantiAc()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
