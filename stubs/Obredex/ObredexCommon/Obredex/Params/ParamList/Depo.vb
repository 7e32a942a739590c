' Stand-in for the maker's library (ObredexCommon.Obredex.Params.ParamList): the depot parameters,
' read from the company's parameter table (TPARAMETRE, group Depo) on each access; 0 or "" when
' unset.
Namespace ObredexCommon.Obredex.Params.ParamList

    Public Class Depo

        ''' <summary>Default depot code.</summary>
        Public Shared ReadOnly Property KAnaDepoKodu As String
            Get
                Return Parametre.Metin("Depo", "KAnaDepoKodu")
            End Get
        End Property

        ''' <summary>0 = the depot is required.</summary>
        Public Shared ReadOnly Property KAnaDepoKoduBosOlabilir As Integer
            Get
                Return Parametre.Sayi("Depo", "KAnaDepoKoduBosOlabilir")
            End Get
        End Property

    End Class

End Namespace
