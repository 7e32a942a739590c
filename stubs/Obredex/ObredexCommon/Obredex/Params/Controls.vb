' Stand-in for the maker's library (ObredexCommon.Obredex.Params): Controls, checks against the
' company's parameters: the fiscal periods (TDONEM) a document may be dated in.
Namespace ObredexCommon.Obredex.Params

    Public Class Controls

        ''' <summary>
        ''' True when the document date falls in an open fiscal period (TDONEM, DONKAPALI 0);
        ''' otherwise tells the user and returns False. The periods are the company's, the same for
        ''' every module.
        ''' </summary>
        Public Shared Function DonemKontrol(tarih As Date, modul As Integer) As Boolean
            If CInt(Vt.Deger(Islemler.Command, "SELECT COUNT(*) FROM " & Islemler.SirketName & "..TDONEM WHERE DONKAPALI=0 AND DONBASTAR<=@p0 AND DONBITTAR>=@p0", tarih)) > 0 Then Return True
            Call New Editors.Messages(Islemler.ApplicationName).Mesaj(tarih.ToString("dd.MM.yyyy") & " Tarihi Açık Bir Döneme Ait Değil, Kayıt Yapılamaz ...", True)
            Return False
        End Function

    End Class

End Namespace
