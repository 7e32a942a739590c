' Stand-in for the maker's library (ObredexForms): KartFormu, the body the stand-in card forms
' (FrmStkKart, FrmHizmetKarti, FrmCariKart) share in place of the maker's card forms: one text box
' per column of the card's table, a card loaded by its code (Eski), a blank card (Yeni), and
' Kaydet, which updates the card of that code or adds it.
Imports DevExpress.XtraEditors
Imports ObredexCommon

Namespace ObredexForms

    Public MustInherit Class KartFormu
        Inherits XtraForm

        ''' <summary>The card's boxes, by column; the first column is the code.</summary>
        Public ReadOnly Alanlar As New Dictionary(Of String, TextEdit)
        Public ReadOnly btnKaydet As New Button With {.Text = "Kaydet"}
        Private ReadOnly _tablo As String

        ''' <param name="tablo">The card table (without the company prefix).</param>
        ''' <param name="kolonlar">The columns, each "FIELD|Caption"; the first is the code.</param>
        Protected Sub New(baslik As String, tablo As String, ParamArray kolonlar As String())
            _tablo = Islemler.SirketName & ".." & tablo
            Text = baslik
            ClientSize = New Size(440, 40 + kolonlar.Length * 28)
            For i = 0 To kolonlar.Length - 1
                Dim parca = kolonlar(i).Split("|"c)
                Controls.Add(New Label With {.Text = parca(1), .Location = New Point(8, 11 + i * 28), .AutoSize = True})
                Dim kutu As New TextEdit With {.Name = "txt" & parca(0), .Location = New Point(140, 8 + i * 28), .Width = 290}
                Controls.Add(kutu)
                Alanlar(parca(0)) = kutu
            Next
            btnKaydet.Location = New Point(140, 8 + kolonlar.Length * 28)
            Controls.Add(btnKaydet)
            AddHandler btnKaydet.Click, Sub() Kaydet()
        End Sub

        Private ReadOnly Property KodAlani As String
            Get
                Return Alanlar.Keys.First
            End Get
        End Property

        ''' <summary>Loads the card of code kod; an unknown code leaves a blank card with that code.</summary>
        Protected Sub Yukle(kod As String)
            Dim dt = Vt.Tablo(Islemler.Command, "SELECT " & String.Join(", ", Alanlar.Keys) & " FROM " & _tablo & " WHERE " & KodAlani & "=@p0", kod)
            For Each a In Alanlar
                a.Value.Text = If(dt.Rows.Count = 0, "", dt.Rows(0)(a.Key).ToString.Trim)
            Next
            Alanlar(KodAlani).Text = kod
        End Sub

        ''' <summary>Empties the card for a new one.</summary>
        Protected Sub Bosalt()
            For Each a In Alanlar.Values
                a.Text = ""
            Next
        End Sub

        ''' <summary>Updates the card of the code in the box, or adds it when there is none.</summary>
        Private Sub Kaydet()
            Try
                Dim kod = Alanlar(KodAlani).Text.Trim
                If kod = "" Then Return
                ' Blank boxes are left out: an update keeps the card's value, an insert its default.
                Dim dolu = Alanlar.Keys.Where(Function(a) Alanlar(a).Text.Trim <> "").ToList
                Dim degerler = dolu.Select(Function(a) CObj(Alanlar(a).Text.Trim)).ToArray
                If dolu.Count = 1 OrElse Vt.Calistir(Islemler.Command, "UPDATE " & _tablo & " SET " & String.Join(", ", dolu.Skip(1).Select(Function(a, i) a & "=@p" & (i + 1))) & " WHERE " & KodAlani & "=@p0", degerler) = 0 Then
                    If Vt.Deger(Islemler.Command, "SELECT COUNT(*) FROM " & _tablo & " WHERE " & KodAlani & "=@p0", kod) = 0 Then
                        Vt.Calistir(Islemler.Command, "INSERT INTO " & _tablo & " (" & String.Join(", ", dolu) & ") VALUES (" & String.Join(", ", dolu.Select(Function(a, i) "@p" & i)) & ")", degerler)
                    End If
                End If
            Catch ex As Exception
                Call New Obredex.Editors.Messages().Hata(ex)
            End Try
        End Sub

    End Class

End Namespace
