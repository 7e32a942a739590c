' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup):
' SIPFISTOPLAM, an extra row of a sales order header. The program only makes empty lists of it.
Namespace ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup

    Public Class SIPFISTOPLAM
    End Class

End Namespace
