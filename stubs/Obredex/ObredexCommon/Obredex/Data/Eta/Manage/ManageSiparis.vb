' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta.Manage): ManageSiparis, which
' writes sales orders on the caller's command (inside its transaction when it has one).
Imports ObredexCommon.Obredex.Data.Eta.Models

Namespace ObredexCommon.Obredex.Data.Eta.Manage

    Public Class ManageSiparis

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _masterName As String
        Private ReadOnly _kulKod As String

        Public Sub New(command As SqlCommand, masterName As String, kulKod As String)
            _command = command
            _masterName = masterName
            _kulKod = kulKod
        End Sub

        ''' <summary>
        ''' Inserts each order: its SIPFIS header (a new SIPFISREFNO, and SIPFISEVRAKNO from the
        ''' EVRAKNO counter of its module SIPFISKAYNAK, series 1), its SIPHAREKET lines (SIPHAR,
        ''' SIPHARSIPFISID = the new refno) and its SIPHAROZELLIK attributes (TSTKHAROZELLIK,
        ''' STKFISID = the new refno). One result per header, in order.
        ''' </summary>
        Public Function CreateSiparis(fisler As List(Of ModelSiparisGrup.SIPFIS)) As List(Of Result)
            Dim sonuc As New List(Of Result)
            For Each fis In fisler
                fis.SIPFISREFNO = CInt(Ekle("SIPFIS", fis, "SIPFISREFNO", "SIPFISEVRAKNO", EvrakNo(fis.SIPFISKAYNAK)))
                For Each har In fis.SIPHAREKET
                    Ekle("SIPHAR", har, Nothing, "SIPHARSIPFISID", fis.SIPFISREFNO)
                Next
                For Each ozellik In fis.SIPHAROZELLIK
                    ozellik.STKFISID = fis.SIPFISREFNO
                    Ekle("TSTKHAROZELLIK", ozellik, Nothing, Nothing, Nothing)
                Next
                sonuc.Add(New Result With {.RefNo = fis.SIPFISREFNO})
            Next
            Return sonuc
        End Function

        ''' <summary>
        ''' The module's next document number (prefix, then the counter zero-padded to EVRHANEBOY
        ''' digits), the counter moved on; "" when the module has no counter.
        ''' </summary>
        Private Function EvrakNo(modul As Integer) As String
            Dim sayac = Vt.Tablo(_command, "SELECT EVRONTAKI, EVRNO, EVRHANEBOY FROM " & Islemler.SirketName & "..EVRAKNO WHERE EVRNOMODUL=@p0 AND EVRSIRANO=1", modul)
            If sayac.Rows.Count = 0 Then Return ""
            Dim no = CInt(sayac.Rows(0)("EVRNO"))
            Vt.Calistir(_command, "UPDATE " & Islemler.SirketName & "..EVRAKNO SET EVRNO=@p1 WHERE EVRNOMODUL=@p0 AND EVRSIRANO=1", modul, no + 1)
            Return sayac.Rows(0)("EVRONTAKI").ToString.Trim & no.ToString.PadLeft(CInt(sayac.Rows(0)("EVRHANEBOY")), "0"c)
        End Function

        ''' <summary>
        ''' Inserts the model's scalar properties as the columns of the same name (Nothing text as
        ''' ""), leaving out the identity column kimlik and adding column ekKolon = ekDeger; the
        ''' new identity.
        ''' </summary>
        Private Function Ekle(tablo As String, model As Object, kimlik As String, ekKolon As String, ekDeger As Object) As Object
            Dim kolonlar As New List(Of String)
            Dim degerler As New List(Of Object)
            For Each ozellik In model.GetType.GetProperties
                If ozellik.Name = kimlik OrElse ozellik.PropertyType.IsGenericType Then Continue For
                kolonlar.Add(ozellik.Name)
                degerler.Add(If(ozellik.GetValue(model), ""))
            Next
            If ekKolon IsNot Nothing Then kolonlar.Add(ekKolon) : degerler.Add(ekDeger)
            Dim parametreler = Enumerable.Range(0, kolonlar.Count).Select(Function(i) "@p" & i)
            Return Vt.Deger(_command, "INSERT INTO " & Islemler.SirketName & ".." & tablo & " (" & String.Join(", ", kolonlar) & ") VALUES (" & String.Join(", ", parametreler) & ") SELECT SCOPE_IDENTITY()", degerler.ToArray)
        End Function

        Public Class Result
            ''' <summary>SIPFISREFNO of the new order.</summary>
            Public Property RefNo As Integer
        End Class

    End Class

End Namespace
