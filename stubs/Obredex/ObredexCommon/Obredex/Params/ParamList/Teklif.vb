' Stand-in for the maker's library (ObredexCommon.Obredex.Params.ParamList): the parameters of sales
' quotations (G* rules, K* defaults), read from the company's parameter table (TPARAMETRE, group
' Teklif) on each access; 0 or "" when unset.
Namespace ObredexCommon.Obredex.Params.ParamList

    Public Class Teklif

        ''' <summary>1 = non-managers see only their department's salespeople.</summary>
        Public Shared ReadOnly Property GPlasiyerErisimKisitlama As Integer
            Get
                Return Parametre.Sayi("Teklif", "GPlasiyerErisimKisitlama")
            End Get
        End Property

        ''' <summary>1 = only the quotation's own salesperson may change it.</summary>
        Public Shared ReadOnly Property GPlasiyerBaskaPlasiyerKayitİzinVerme As Integer
            Get
                Return Parametre.Sayi("Teklif", "GPlasiyerBaskaPlasiyerKayitİzinVerme")
            End Get
        End Property

        Public Shared ReadOnly Property GPlasiyerKoduZorunlu As Integer
            Get
                Return Parametre.Sayi("Teklif", "GPlasiyerKoduZorunlu")
            End Get
        End Property

        Public Shared ReadOnly Property GIhracKayitliZorunlu As Integer
            Get
                Return Parametre.Sayi("Teklif", "GIhracKayitliZorunlu")
            End Get
        End Property

        Public Shared ReadOnly Property GFisOzelKodZorunlu1 As Integer
            Get
                Return Parametre.Sayi("Teklif", "GFisOzelKodZorunlu1")
            End Get
        End Property

        Public Shared ReadOnly Property GFisOzelKodZorunlu2 As Integer
            Get
                Return Parametre.Sayi("Teklif", "GFisOzelKodZorunlu2")
            End Get
        End Property

        Public Shared ReadOnly Property GFisOzelKodZorunlu3 As Integer
            Get
                Return Parametre.Sayi("Teklif", "GFisOzelKodZorunlu3")
            End Get
        End Property

        ''' <summary>1 = special code 1 must be one of the defined codes.</summary>
        Public Shared ReadOnly Property GFisOzelKodGiriseIzinVerme1 As Integer
            Get
                Return Parametre.Sayi("Teklif", "GFisOzelKodGiriseIzinVerme1")
            End Get
        End Property

        Public Shared ReadOnly Property GFisOzelKodGiriseIzinVerme2 As Integer
            Get
                Return Parametre.Sayi("Teklif", "GFisOzelKodGiriseIzinVerme2")
            End Get
        End Property

        Public Shared ReadOnly Property GFisOzelKodGiriseIzinVerme3 As Integer
            Get
                Return Parametre.Sayi("Teklif", "GFisOzelKodGiriseIzinVerme3")
            End Get
        End Property

        ''' <summary>Not 0 = lines with no quantity are allowed.</summary>
        Public Shared ReadOnly Property GSatisTeklifMiktarsizGiriseIzinVer As Integer
            Get
                Return Parametre.Sayi("Teklif", "GSatisTeklifMiktarsizGiriseIzinVer")
            End Get
        End Property

        ''' <summary>Not 0 = lines with no price are allowed.</summary>
        Public Shared ReadOnly Property GSatisTeklifBedelsizGiriseIzinVer As Integer
            Get
                Return Parametre.Sayi("Teklif", "GSatisTeklifBedelsizGiriseIzinVer")
            End Get
        End Property

        Public Shared ReadOnly Property GSatisTeklifOdemePlaniZorunlu As Integer
            Get
                Return Parametre.Sayi("Teklif", "GSatisTeklifOdemePlaniZorunlu")
            End Get
        End Property

        ''' <summary>Duplicate document numbers: 0 = refused, 2 = asked, other = allowed.</summary>
        Public Shared ReadOnly Property GEvrakNoKontrolu As Integer
            Get
                Return Parametre.Sayi("Teklif", "GEvrakNoKontrolu")
            End Get
        End Property

        ''' <summary>Default customer code of a new quotation.</summary>
        Public Shared ReadOnly Property KDefaultCari As String
            Get
                Return Parametre.Metin("Teklif", "KDefaultCari")
            End Get
        End Property

        ''' <summary>Default delivery type (lookup value) of a new quotation.</summary>
        Public Shared ReadOnly Property KTeslimatSekli As Integer
            Get
                Return Parametre.Sayi("Teklif", "KTeslimatSekli")
            End Get
        End Property

        Public Shared ReadOnly Property KFisOzelKodOnDegerOzelKod1 As String
            Get
                Return Parametre.Metin("Teklif", "KFisOzelKodOnDegerOzelKod1")
            End Get
        End Property

        Public Shared ReadOnly Property KFisOzelKodOnDegerOzelKod2 As String
            Get
                Return Parametre.Metin("Teklif", "KFisOzelKodOnDegerOzelKod2")
            End Get
        End Property

        Public Shared ReadOnly Property KFisOzelKodOnDegerOzelKod3 As String
            Get
                Return Parametre.Metin("Teklif", "KFisOzelKodOnDegerOzelKod3")
            End Get
        End Property

        Public Shared ReadOnly Property KPlasiyerKodu As String
            Get
                Return Parametre.Metin("Teklif", "KPlasiyerKodu")
            End Get
        End Property

        ''' <summary>Default choice (index) of the export-registered radio group.</summary>
        Public Shared ReadOnly Property KIhracKayitli As Integer
            Get
                Return Parametre.Sayi("Teklif", "KIhracKayitli")
            End Get
        End Property

    End Class

End Namespace
