' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.Manage): ManageTeklif,
' which writes a quotation's extra rows (TTEKFISTOPLAM, TTEKHARTOPLAM) on the caller's command.
Imports ObredexCommon.Obredex.Data.PrileZo.Models.ModelTeklif

Namespace ObredexCommon.Obredex.Data.PrileZo.Manage

    Public Class ManageTeklif

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _masterName As String
        Private ReadOnly _kulKod As String

        Public Sub New(command As SqlCommand, masterName As String, kulKod As String)
            _command = command
            _masterName = masterName
            _kulKod = kulKod
        End Sub

        ''' <summary>Writes the header rows of quotation fis (TFTREFNO = fis.TEKFISID), one per TFTKONU.</summary>
        Public Sub CreateToplam(satirlar As List(Of TTEKFISTOPLAM), fis As TTEKFIS)
            For Each s In satirlar
                Vt.Calistir(_command, "INSERT INTO " & Islemler.SirketName & "..TTEKFISTOPLAM (TFTREFNO, TFTKONU, TFTBASLIK, TFTACIKLAMA1, TFTTAMSAYI1, TFTTUTAR) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                            fis.TEKFISID, s.TFTKONU, If(s.TFTBASLIK, ""), If(s.TFTACIKLAMA1, ""), s.TFTTAMSAYI1, s.TFTTUTAR)
            Next
        End Sub

        ''' <summary>Deletes the header rows of quotation refNo (TFTREFNO).</summary>
        Public Sub DeleteToplam(refNo As Integer)
            Vt.Calistir(_command, "DELETE FROM " & Islemler.SirketName & "..TTEKFISTOPLAM WHERE TFTREFNO=@p0", refNo)
        End Sub

        ''' <summary>Inserts line rows.</summary>
        Public Sub CreateHarToplam(satirlar As List(Of TTEKHARTOPLAM))
            For Each s In satirlar
                Vt.Calistir(_command, "INSERT INTO " & Islemler.SirketName & "..TTEKHARTOPLAM (THTREFNO, THTTIPI, THTTAR, THTKONU, THTBASLIK, THTACIKLAMA1, THTSAYI1) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                            s.THTREFNO, s.THTTIPI, If(s.THTTAR = Date.MinValue, New Date(1900, 1, 1), s.THTTAR), s.THTKONU, If(s.THTBASLIK, ""), If(s.THTACIKLAMA1, ""), s.THTSAYI1)
            Next
        End Sub

        ''' <summary>Deletes the line rows of quotation refNo (THTTIPI).</summary>
        Public Sub DeleteHarToplam(refNo As Integer)
            Vt.Calistir(_command, "DELETE FROM " & Islemler.SirketName & "..TTEKHARTOPLAM WHERE THTTIPI=@p0", refNo)
        End Sub

    End Class

End Namespace
