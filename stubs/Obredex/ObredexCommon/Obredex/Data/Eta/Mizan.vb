' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta): Mizan, the balance summaries
' kept for documents, on the caller's command (inside its transaction when it has one).
Namespace ObredexCommon.Obredex.Data.Eta

    Public Class Mizan

        Private ReadOnly _command As SqlCommand

        Public Sub New(command As SqlCommand)
            _command = command
        End Sub

        ''' <summary>
        ''' Recomputes the order balances (SIPMIZAN) of each order type, stock and depot on the
        ''' lines of sales order refNo: the ordered quantity and net amount of all order lines.
        ''' </summary>
        Public Sub Siparis(refNo As Integer)
            Dim db = Islemler.SirketName & ".."
            Dim satirlar = Vt.Tablo(_command, "SELECT DISTINCT SIPFISTIPI, SIPHARSTKKOD, SIPHARDEPOKOD FROM " & db & "SIPFIS, " & db & "SIPHAR WHERE SIPHARSIPFISID=SIPFISREFNO AND SIPFISREFNO=@p0 AND SIPHARSTKKOD<>''", refNo)
            For Each satir As DataRow In satirlar.Rows
                Dim anahtar = {satir("SIPFISTIPI"), satir("SIPHARSTKKOD"), satir("SIPHARDEPOKOD")}
                Vt.Calistir(_command, "DELETE FROM " & db & "SIPMIZAN WHERE SIPMIZTIPI=@p0 AND SIPMIZSTKKOD=@p1 AND SIPMIZDEPOKOD=@p2", anahtar)
                Vt.Calistir(_command, "INSERT INTO " & db & "SIPMIZAN (SIPMIZTIPI, SIPMIZSTKKOD, SIPMIZDEPOKOD, SIPMIZMIKTAR, SIPMIZTUTAR) " &
                            "SELECT @p0, @p1, @p2, SUM(SIPHARMIKTAR), SUM(SIPHARNETTUTAR) FROM " & db & "SIPFIS, " & db & "SIPHAR " &
                            "WHERE SIPHARSIPFISID=SIPFISREFNO AND SIPFISTIPI=@p0 AND SIPHARSTKKOD=@p1 AND SIPHARDEPOKOD=@p2", anahtar)
            Next
        End Sub

    End Class

End Namespace
