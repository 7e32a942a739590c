' Stand-in for the maker's library (ObredexCommon.Obredex.Params.ParamList): the parameters of
' service quotations, read from the company's parameter table (TPARAMETRE, group ServisTeklif) on
' each access; 0 or "" when unset.
Namespace ObredexCommon.Obredex.Params.ParamList

    Public Class ServisTeklif

        ''' <summary>1 = only the quotation's own salesperson may change it.</summary>
        Public Shared ReadOnly Property GPlasiyerBaskaPlasiyerKayitİzinVerme As Integer
            Get
                Return Parametre.Sayi("ServisTeklif", "GPlasiyerBaskaPlasiyerKayitİzinVerme")
            End Get
        End Property

    End Class

End Namespace
