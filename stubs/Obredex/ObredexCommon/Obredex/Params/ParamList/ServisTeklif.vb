' Stand-in for the maker's library (ObredexCommon.Obredex.Params.ParamList): the parameters of
' service quotations, read from the company's parameter table.
Namespace ObredexCommon.Obredex.Params.ParamList

    Public Class ServisTeklif

        ''' <summary>1 = only the quotation's own salesperson may change it.</summary>
        Public Shared ReadOnly Property GPlasiyerBaskaPlasiyerKayitİzinVerme As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property

    End Class

End Namespace
