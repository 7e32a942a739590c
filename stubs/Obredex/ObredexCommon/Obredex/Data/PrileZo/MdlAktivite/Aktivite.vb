' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.MdlAktivite): Aktivite, an
' activity (status entry) of a record, a row of TEKAKT.
Namespace ObredexCommon.Obredex.Data.PrileZo.MdlAktivite

    Public Class Aktivite
        ''' <summary>Id of the record (e.g. TEKFISID).</summary>
        Public Property TEKAKTREFNO As Integer
        Public Property TEKAKTSIRANO As Integer
        Public Property TEKAKTKOD As String
        ''' <summary>Module of the record (a Moduller value).</summary>
        Public Property TEKAKTMODUL As Integer
        ''' <summary>Status text, e.g. "Oluşturuldu", "Satınalma Fiyat Bekliyor".</summary>
        Public Property TEKAKTDURUMU As String
        Public Property TEKAKTTAR As Date
        Public Property TEKAKTEKLEMETAR As Date
        Public Property TEKAKTGUNCELLEMETAR As Date
        Public Property TEKAKTEKLEYEN As String
        Public Property TEKAKTGUNCELLEYEN As String
        Public Property TEKAKTHATIRLAT As Boolean
        Public Property TEKAKTHATNOT As String
        ''' <summary>Reminder time; Nothing = none.</summary>
        Public Property TEKAKTHATTAR As Date?
        Public Property TEKAKTTAMAM As Boolean
        Public Property TEKAKTOKMESAJ As String
        Public Property TEKAKTNEDEN As Integer
        Public Property TEKAKTNOT As String
    End Class

End Namespace
