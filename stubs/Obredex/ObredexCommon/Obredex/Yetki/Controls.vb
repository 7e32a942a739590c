' Stand-in for the maker's library (ObredexCommon.Obredex.Yetki): Controls, the permission checks of
' the signed-in user's permission profile. A right is granted when TYETKI holds the row (profile,
' area, the right's member name): area Teklif, Servis or Satinalma after the enum of the right.
Namespace ObredexCommon.Obredex.Yetki

    Public Class Controls

        Private ReadOnly _yetkiKod As String
        Private ReadOnly _command As SqlCommand

        Public Sub New(yetkiKod As String, command As SqlCommand)
            _yetkiKod = yetkiKod
            _command = command
        End Sub

        ''' <summary>True when the profile grants the right; otherwise, with mesaj, tells the user so.</summary>
        Public Function Teklif(yetki As Global.ObredexCommon.Obredex.Yetki.Teklif, mesaj As Boolean) As Boolean
            Return Hak("Teklif", yetki.ToString, mesaj)
        End Function

        ''' <summary>True when the profile grants the right; otherwise, with mesaj, tells the user so.</summary>
        Public Function Servis(yetki As Global.ObredexCommon.Obredex.Yetki.Servis, mesaj As Boolean) As Boolean
            Return Hak("Servis", yetki.ToString, mesaj)
        End Function

        ''' <summary>True when the profile grants the right; otherwise, with mesaj, tells the user so.</summary>
        Public Function Satinalma(yetki As Global.ObredexCommon.Obredex.Yetki.Satinalma, mesaj As Boolean) As Boolean
            Return Hak("Satinalma", yetki.ToString, mesaj)
        End Function

        Private Function Hak(alan As String, hakAdi As String, mesaj As Boolean) As Boolean
            Dim var = CInt(Vt.Deger(_command, "SELECT COUNT(*) FROM " & Islemler.SirketName & "..TYETKI WHERE YETKIKOD=@p0 AND YETKIALAN=@p1 AND YETKIHAK=@p2", _yetkiKod, alan, hakAdi)) > 0
            If Not var AndAlso mesaj Then Call New Editors.Messages(Islemler.ApplicationName).Mesaj("Bu İşlem İçin Yetkiniz Bulunmamaktadır ..." & vbNewLine & "(" & alan & " / " & hakAdi & ")", True)
            Return var
        End Function

    End Class

End Namespace
