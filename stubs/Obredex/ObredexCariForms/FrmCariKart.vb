' Stand-in for the maker's library (ObredexCariForms): FrmCariKart, the customer card on
' ObredexForms.KartFormu: a registered customer (CARKART) under Muhasebe_Cari, a prospect
' (SATKART) under SatisMusteri; code, title, contact, tax office and number.
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCariForms

    Public Class FrmCariKart
        Inherits ObredexForms.KartFormu

        ''' <summary>Customer or supplier.</summary>
        Public Enum PotType
            Musteri
            Tedarikci
        End Enum

        ''' <summary>Opens the card of the module's cards, as a customer or a supplier (in the title).</summary>
        Public Sub New(modul As Moduller, tip As PotType)
            MyBase.New(If(modul = Moduller.SatisMusteri, "Potansiyel ", "") & If(tip = PotType.Tedarikci, "Tedarikçi Kartı", "Cari Kart"),
                       If(modul = Moduller.SatisMusteri, "SATKART", "CARKART"),
                       Kolonlar(If(modul = Moduller.SatisMusteri, "SAT", "CAR")))
        End Sub

        Private Shared Function Kolonlar(onEk As String) As String()
            Return {onEk & "KOD|Kodu", onEk & "UNVAN|Ünvan", onEk & "YETKILI|Yetkili", onEk & "VERDAIRE|Vergi Dairesi", onEk & "VERHESNO|Vergi No"}
        End Function

        ''' <summary>Starts a new card.</summary>
        Public Sub Yeni_carkart()
            Bosalt()
        End Sub

        ''' <summary>Loads card kod.</summary>
        Public Sub Eski_carkart(kod As String)
            Yukle(kod)
        End Sub

    End Class

End Namespace
