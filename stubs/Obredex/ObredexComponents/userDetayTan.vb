' Stand-in for the maker's library (ObredexComponents): userDetayTan, the user-defined extra fields
' of a record ("Kullanıcı Eklenen Kolonlar"): the fields defined for a module (TDETAYTAN) shown as
' captioned text boxes, their values per record (TDETAYDEGER).
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

Namespace ObredexComponents

    Public Class userDetayTan
        Inherits DevExpress.XtraEditors.XtraUserControl

        Private ReadOnly _panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}

        Public Sub New()
            Controls.Add(_panel)
        End Sub

        ''' <summary>The text box of each field, by its number (DTNSIRANO), named txtDetay{number}.</summary>
        Public ReadOnly Property Alanlar As New Dictionary(Of Integer, DevExpress.XtraEditors.TextEdit)

        ''' <summary>Shows the extra fields of record refNo of the module (refNo -1 = a new record).</summary>
        Public Sub Doldur(kaynak As Moduller, refNo As Integer, kod As String)
            _panel.Controls.Clear()
            Alanlar.Clear()
            Dim tanimlar = Vt.Tablo(Islemler.Command, "SELECT DTNSIRANO, DTNBASLIK FROM " & Islemler.SirketName & "..TDETAYTAN WHERE DTNMODUL=@p0 ORDER BY DTNSIRANO", CInt(kaynak))
            Dim degerler = Vt.Tablo(Islemler.Command, "SELECT DTDSIRANO, DTDDEGER FROM " & Islemler.SirketName & "..TDETAYDEGER WHERE DTDMODUL=@p0 AND DTDREFNO=@p1 AND DTDKOD=@p2", CInt(kaynak), refNo, If(kod, ""))
            For Each tanim As DataRow In tanimlar.Rows
                Dim no = CInt(tanim("DTNSIRANO"))
                Dim kutu As New DevExpress.XtraEditors.TextEdit With {.Name = "txtDetay" & no, .Width = 200}
                Dim deger = degerler.Select("DTDSIRANO=" & no)
                If deger.Length > 0 Then kutu.Text = deger(0)("DTDDEGER").ToString
                _panel.Controls.Add(New Label With {.Text = tanim("DTNBASLIK").ToString, .AutoSize = True, .Margin = New Padding(8, 6, 2, 0)})
                _panel.Controls.Add(kutu)
                Alanlar(no) = kutu
            Next
        End Sub

        ''' <summary>Stores the shown values for record refNo (tip: the kind of record, kept with them), on the caller's command (inside its transaction).</summary>
        Public Sub Kaydet(refNo As Integer, kaynak As Moduller, kod As String, tip As Integer, command As SqlCommand)
            Dim tablo = Islemler.SirketName & "..TDETAYDEGER"
            Vt.Calistir(command, "DELETE FROM " & tablo & " WHERE DTDMODUL=@p0 AND DTDREFNO=@p1 AND DTDKOD=@p2", CInt(kaynak), refNo, If(kod, ""))
            For Each alan In Alanlar
                If alan.Value.Text.Trim = "" Then Continue For
                Vt.Calistir(command, "INSERT INTO " & tablo & " (DTDMODUL, DTDREFNO, DTDKOD, DTDTIP, DTDSIRANO, DTDDEGER) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                            CInt(kaynak), refNo, If(kod, ""), tip, alan.Key, alan.Value.Text.Trim)
            Next
        End Sub

    End Class

End Namespace
