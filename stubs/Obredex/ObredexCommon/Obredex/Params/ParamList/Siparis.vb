' Stand-in for the maker's library (ObredexCommon.Obredex.Params.ParamList): the sales order
' parameters, read from the company's parameter table (TPARAMETRE, group Siparis) on each access; 0
' or "" when unset.
Namespace ObredexCommon.Obredex.Params.ParamList

    Public Class Siparis

        ''' <summary>1 = a quotation's payment plan is copied into the finance plan (FINPLN) of its order.</summary>
        Public Shared ReadOnly Property GSatisSiparisFinansYayinIzinVer As Integer
            Get
                Return Parametre.Sayi("Siparis", "GSatisSiparisFinansYayinIzinVer")
            End Get
        End Property

    End Class

End Namespace
