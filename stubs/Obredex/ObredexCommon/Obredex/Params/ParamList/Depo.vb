' Stand-in for the maker's library (ObredexCommon.Obredex.Params.ParamList): the depot parameters,
' read from the company's parameter table.
Namespace ObredexCommon.Obredex.Params.ParamList

    Public Class Depo

        ''' <summary>Default depot code.</summary>
        Public Shared ReadOnly Property KAnaDepoKodu As String
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        ''' <summary>0 = the depot is required.</summary>
        Public Shared ReadOnly Property KAnaDepoKoduBosOlabilir As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property

    End Class

End Namespace
