' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.Manage): ManegeSatinalma
' (sic), which writes purchase requisitions (TALEP) on the caller's command (inside its
' transaction when it has one).
Imports ObredexCommon.Obredex.Data.PrileZo.Models.ModelSatinalmaGrup
Imports ObredexCommon.Obredex.Satinalma

Namespace ObredexCommon.Obredex.Data.PrileZo.Manage

    Public Class ManegeSatinalma

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _masterName As String
        Private ReadOnly _kulKod As String
        Private ReadOnly _satinAlma As ISatinAlma

        Public Sub New(command As SqlCommand, masterName As String, kulKod As String, satinAlma As ISatinAlma)
            _command = command
            _masterName = masterName
            _kulKod = kulKod
            _satinAlma = satinAlma
        End Sub

        ''' <summary>
        ''' Inserts the requisition lines (TALEP) under one new requisition number, the highest so
        ''' far plus one; returns each line's id and that number, in order.
        ''' </summary>
        Public Function CreateTalep(talepler As List(Of TALEP)) As List(Of Result)
            Dim tablo = Islemler.SirketName & "..TALEP"
            Dim talNo = CInt(Vt.Deger(_command, "SELECT ISNULL(MAX(TALNO),0)+1 FROM " & tablo))
            Dim sonuc As New List(Of Result)
            For Each t In talepler
                Dim talId = Vt.Deger(_command, "INSERT INTO " & tablo & " (TALNO, TALTAR, TALTALEPTAR, TALTALEPEDEN, TALBIRIMAMIRI, TALKODTIP, TALSTKKOD, TALSTKCINS, TALSTKBRM, TALMIKTAR, TALMIKTAR2, TALDEPO, TALFIYAT, TALDOVTUR, TALACIKLAMA, TALKAYNAK, TALKAYNAKID, TALONCARKOD, TALONCARUNVAN, TALONCARTIP)
VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19) SELECT SCOPE_IDENTITY()",
                                        talNo, t.TALTAR, t.TALTALEPTAR, If(t.TALTALEPEDEN, ""), If(t.TALBIRIMAMIRI, ""), t.TALKODTIP, If(t.TALSTKKOD, ""), If(t.TALSTKCINS, ""), If(t.TALSTKBRM, ""),
                                        t.TALMIKTAR, t.TALMIKTAR2, If(t.TALDEPO, ""), t.TALFIYAT, If(t.TALDOVTUR, ""), If(t.TALACIKLAMA, ""), t.TALKAYNAK, t.TALKAYNAKID,
                                        If(t.TALONCARKOD, ""), If(t.TALONCARUNVAN, ""), If(t.TALONCARTIP, ""))
                sonuc.Add(New Result With {.TalId = CInt(talId), .TalNo = talNo.ToString})
            Next
            Return sonuc
        End Function

        Public Class Result
            Public Property TalId As Integer
            Public Property TalNo As String
        End Class

    End Class

End Namespace
