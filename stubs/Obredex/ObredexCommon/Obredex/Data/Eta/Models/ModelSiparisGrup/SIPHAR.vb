' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup): SIPHAR,
' a sales order line (columns of SIPHAR). The quotation conversion fills most of it from the
' .ToString() of TTEKHAR's NOT NULL columns (current culture), which the Decimal, Integer and Date
' properties take.
Namespace ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup

    Public Class SIPHAR
        Public Property SIPHARSIRANO As Integer
        Public Property SIPHARACIKLAMA1 As String
        Public Property SIPHARACIKLAMA2 As String
        Public Property SIPHARACIKLAMA3 As String
        Public Property SIPHARFIYAT As Decimal
        Public Property SIPHARMIKTAR As Decimal
        Public Property SIPHARMIKTAR2 As Decimal
        Public Property SIPHARMIKTAR3 As Decimal
        Public Property SIPHARACIKLAMA As String
        Public Property SIPHARTUTAR As Decimal
        Public Property SIPHARSTKBRM As String
        Public Property SIPHARSTKCINS As String
        Public Property SIPHARSTKKOD As String
        Public Property SIPHARKDVYUZ As Decimal
        Public Property SIPHARKDVTUTAR As Decimal
        Public Property SIPHARDOVKOD As String
        Public Property SIPHARDOVTUR As String
        Public Property SIPHARDOVKUR As Decimal
        Public Property SIPHARDOVFIYAT As Decimal
        Public Property SIPHARDOVTUTAR As Decimal
        Public Property SIPHARISKYUZ1 As Decimal
        Public Property SIPHARISKYUZ2 As Decimal
        Public Property SIPHARISKYUZ3 As Decimal
        Public Property SIPHARISKYUZ4 As Decimal
        Public Property SIPHARISKYUZ5 As Decimal
        Public Property SIPHARISKYTUT1 As Decimal
        Public Property SIPHARISKYTUT2 As Decimal
        Public Property SIPHARISKYTUT3 As Decimal
        Public Property SIPHARISKYTUT4 As Decimal
        Public Property SIPHARISKYTUT5 As Decimal
        Public Property SIPHARTERMINTAR As Date
        Public Property SIPHAREBTAGR As Decimal
        Public Property SIPHAREBTEN As Decimal
        Public Property SIPHAREBTHCM As Decimal
        Public Property SIPHAREBTBOY As Decimal
        Public Property SIPHAREBTYUK As Decimal
        Public Property SIPHARTOPLAMIND As Decimal
        Public Property SIPHARBARKOD As String
        Public Property SIPHARBENZERKOD As String
        Public Property SIPHAROZDESKOD As String
        Public Property SIPHARNETFIYAT As Decimal
        Public Property SIPHARKDVMATRAH As Decimal
        Public Property SIPHARKODTIP As Integer
        Public Property SIPHAROZKOD As String
        Public Property SIPHARDEPOKOD As String
        Public Property SIPHARFIYTIP As String
        Public Property SIPHARTOPLAMTUT As Decimal
        Public Property SIPHARNETTUTAR As Decimal
        Public Property SIPHAROTVMATRAH As Decimal
        Public Property SIPHAROTVTUTAR As Decimal
        Public Property SIPHARAMBALAJ As String
        Public Property SIPHARAMBALAJMIK As Decimal
        Public Property SIPHARPARTINO As String
        Public Property SIPHARKARSILAFLAG As Integer
    End Class

End Namespace
