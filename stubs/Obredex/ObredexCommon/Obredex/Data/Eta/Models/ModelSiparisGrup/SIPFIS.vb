' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup): SIPFIS,
' a sales order header (columns of SIPFIS) with its lines and line attributes, as
' ManageSiparis.CreateSiparis takes it.
Namespace ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup

    Public Class SIPFIS
        Public Property SIPFISADRES1 As String
        Public Property SIPFISADRES2 As String
        Public Property SIPFISADRES3 As String
        Public Property SIPFISCARUNVAN As String
        Public Property SIPFISCARKOD As String
        Public Property SIPFISEVRAKNO2 As String
        Public Property SIPFISANADEPO As String
        Public Property SIPFISHAZKOD As String
        Public Property SIPFISHAZNOT As String
        Public Property SIPFISHAZTAR As Date
        Public Property SIPFISONAYKOD As String
        Public Property SIPFISONAYTAR As Date
        Public Property SIPFISONAYNOT As String
        Public Property SIPFISKONTKOD As String
        Public Property SIPFISKONTTAR As Date
        Public Property SIPFISKONTNOT As String
        Public Property SIPFISEVRAKNO3 As String
        Public Property SIPFISTAR As Date
        Public Property SIPFISSEVNO As Integer
        Public Property SIPFISISYKOD As String
        Public Property SIPFISIL As String
        Public Property SIPFISILCE As String
        Public Property SIPFISDOVKOD As String
        Public Property SIPFISDOVKUR As Decimal
        Public Property SIPFISDOVTAR As Date
        Public Property SIPFISDOVTUR As String
        Public Property SIPFISKAYNAK As Integer
        Public Property SIPFISVERDAIRE As String
        Public Property SIPFISVERHESNO As String
        Public Property SIPFISOZKOD1 As String
        Public Property SIPFISOZKOD2 As String
        Public Property SIPFISOZKOD3 As String
        Public Property SIPFISVADETAR As Date
        Public Property SIPFISADRESNO As Integer
        Public Property SIPFISACIKLAMA1 As String
        Public Property SIPFISACIKLAMA2 As String
        Public Property SIPFISACIKLAMA3 As String
        Public Property SIPFISGECERTAR As Date
        Public Property SIPFISSATKOD As String
        Public Property SIPFISTIPI As Integer
        Public Property SIPFISREFNO As Integer
        Public Property SIPFISULKE As String
        Public Property SIPFISKARSILAFLAG As Integer
        Public Property SIPFISKESINFLAG As Integer
        Public Property SIPFISMALTOP As Decimal
        Public Property SIPFISGENTOPLAM As Decimal
        Public Property SIPFISGENINDTOP As Decimal
        Public Property SIPFISARATOPLAM As Decimal
        Public Property SIPFISTERMINTAR As Date
        Public Property SIPFISPOSTAKOD As String
        Public Property SIPFISADRSEVKTELEFON As String
        Public Property SIPFISADRSEVKYETKILI As String
        Public Property SIPFISGENDOVTOP As Decimal
        Public Property SIPFISFATADR1 As String
        Public Property SIPFISFATADR2 As String
        Public Property SIPFISFATADR3 As String
        Public Property SIPFISFATADRIL As String
        Public Property SIPFISFATADRULKE As String
        Public Property SIPFISFATADRILCE As String
        Public Property SIPFISFATADRPOSTA As String
        Public Property SIPFISFATADRNO As Integer
        Public Property SIPFISFATADRTELEFON As String
        Public Property SIPFISFATADRYETKILI As String
        Public Property SIPFISKALINDYTOP As Decimal
        Public Property SIPFISBRUTTOPLAM As Decimal
        Public Property SIPFISYETKILI As String
        Public Property SIPFISIHRAC As Integer
        Public Property SIPHAREKET As New List(Of SIPHAR)
        Public Property SIPFISTASKOD As String
        Public Property SIPFISTASUNVAN As String
        Public Property SIPFISVERKIMTIP As Integer
        Public Property SIPFISVERKIMNO As String
        Public Property SIPFISTESLIMEDEN As String
        Public Property SIPFISSURUCUKODU As String
        Public Property SIPFISSURUCUADI As String
        Public Property SIPFISSURUCUSOYADI As String
        Public Property SIPFISSURUCUTCNO As String
        Public Property SIPFISKAPORA As Decimal
        Public Property SIPFISKAPORADOVKOD As String
        Public Property SIPFISARACPLAKA As String
        Public Property SIPHAROZELLIK As New List(Of TSTKHAROZELLIK)
        Public Property SIPFISKDVMATRAHI As Decimal
        Public Property SIPFISKDVTUTARI As Decimal
    End Class

End Namespace
