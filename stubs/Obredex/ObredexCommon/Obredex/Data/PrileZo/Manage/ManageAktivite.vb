' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.Manage): ManageAktivite,
' which writes a record's activities (TEKAKT) on the caller's command, inside its transaction.
Imports ObredexCommon.Obredex.Data.PrileZo.MdlAktivite
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCommon.Obredex.Data.PrileZo.Manage

    Public Class ManageAktivite

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _sirketName As String

        Public Sub New(command As SqlCommand, sirketName As String)
            _command = command
            _sirketName = sirketName
        End Sub

        ''' <summary>Inserts the activity into {sirketName}..TEKAKT (TEKAKTHATTAR Nothing = NULL).</summary>
        Public Sub InsertAktivite(aktivite As Aktivite)
            With aktivite
                Vt.Calistir(_command, "INSERT INTO " & _sirketName & "..TEKAKT (TEKAKTREFNO, TEKAKTSIRANO, TEKAKTKOD, TEKAKTMODUL, TEKAKTDURUMU, TEKAKTTAR, TEKAKTEKLEMETAR, TEKAKTGUNCELLEMETAR, TEKAKTEKLEYEN, TEKAKTGUNCELLEYEN, TEKAKTHATIRLAT, TEKAKTHATNOT, TEKAKTHATTAR, TEKAKTTAMAM, TEKAKTOKMESAJ, TEKAKTNEDEN, TEKAKTNOT)
VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16)",
                            .TEKAKTREFNO, .TEKAKTSIRANO, If(.TEKAKTKOD, ""), .TEKAKTMODUL, If(.TEKAKTDURUMU, ""), .TEKAKTTAR, .TEKAKTEKLEMETAR, .TEKAKTGUNCELLEMETAR,
                            If(.TEKAKTEKLEYEN, ""), If(.TEKAKTGUNCELLEYEN, ""), .TEKAKTHATIRLAT, If(.TEKAKTHATNOT, ""), If(.TEKAKTHATTAR.HasValue, CObj(.TEKAKTHATTAR.Value), Nothing),
                            .TEKAKTTAMAM, If(.TEKAKTOKMESAJ, ""), .TEKAKTNEDEN, If(.TEKAKTNOT, ""))
            End With
        End Sub

        ''' <summary>Deletes the record's activities of the module (kod "" and siraNo 0 = all of them).</summary>
        Public Sub DeleteAktivite(modul As Moduller, kod As String, refNo As Integer, siraNo As Integer)
            Vt.Calistir(_command, "DELETE FROM " & _sirketName & "..TEKAKT WHERE TEKAKTMODUL=@p0 AND TEKAKTREFNO=@p1 AND (@p2='' OR TEKAKTKOD=@p2) AND (@p3=0 OR TEKAKTSIRANO=@p3)",
                        CInt(modul), refNo, If(kod, ""), siraNo)
        End Sub

    End Class

End Namespace
