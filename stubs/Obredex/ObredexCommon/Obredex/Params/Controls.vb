' Stand-in for the maker's library (ObredexCommon.Obredex.Params): Controls, checks against the
' company's parameters.
Namespace ObredexCommon.Obredex.Params

    Public Class Controls

        ''' <summary>
        ''' True when the document date falls in an open fiscal period of the module; otherwise
        ''' tells the user and returns False.
        ''' </summary>
        Public Shared Function DonemKontrol(tarih As Date, modul As Integer) As Boolean
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
