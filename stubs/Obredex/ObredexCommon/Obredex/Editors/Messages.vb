' Stand-in for the maker's ObredexCommon.Obredex.Editors.Messages: the Turkish message boxes.
' A test answers them through Cevap; every text shown is kept in Gecmis.
Namespace ObredexCommon.Obredex.Editors

    Public Class Messages

        ''' <summary>When set, boxes are not shown: Sor returns its answer, Mesaj and Hata only record.</summary>
        Public Shared Property Cevap As Func(Of String, DialogResult)
        ''' <summary>The texts of the boxes shown (or answered), oldest first.</summary>
        Public Shared ReadOnly Property Gecmis As New List(Of String)

        Private ReadOnly _baslik As String

        Public ReadOnly Property AskSave As String = "Ekrandaki Bilgiler Kayıt Edilecek." & vbNewLine & "Onaylıyor musunuz ?"
        Public ReadOnly Property AskSaveAs As String = "Ekrandaki Bilgiler Yeni Bir Kayıt Olarak Kopyalanacak." & vbNewLine & "Onaylıyor musunuz ?"
        Public ReadOnly Property AskNew As String = "Ekrandaki Bilgiler Kayıt Edilmedi." & vbNewLine & "Yinede Devam Etmek İstiyor musunuz ?"
        Public ReadOnly Property AskAdd As String = "Ekrandaki Bilgiler Kayıt Edilmedi." & vbNewLine & "Başka Bir Kayıt Açılsın mı ?"
        Public ReadOnly Property AskDelete As String = "Kayıt Silinecek." & vbNewLine & "Onaylıyor musunuz ?"
        Public ReadOnly Property AskCloseSave As String = "Ekrandaki Bilgiler Kayıt Edilmedi." & vbNewLine & "Yinede Kapatmak İstiyor musunuz ?"
        Public ReadOnly Property Saved As String = "Kayıt Başarıyla Tamamlandı ..."
        Public ReadOnly Property Deleted As String = "Kayıt Başarıyla Silindi ..."
        Public ReadOnly Property Seviye As String = "Bu Kaydı Değiştirmek İçin Seviyeniz Yetersiz ..."

        Public Sub New()
            Me.New(Islemler.ApplicationName)
        End Sub

        Public Sub New(applicationName As String)
            _baslik = If(applicationName, "")
        End Sub

        ''' <summary>Tells something; uyari marks a warning or refusal rather than a success.</summary>
        Public Sub Mesaj(text As String, uyari As Boolean)
            Gecmis.Add(text)
            If Cevap Is Nothing Then MessageBox.Show(text, _baslik, MessageBoxButtons.OK, If(uyari, MessageBoxIcon.Warning, MessageBoxIcon.Information))
        End Sub

        Public Sub Hata(ex As Exception)
            Hata(ex.Message)
        End Sub

        Public Sub Hata(text As String)
            Gecmis.Add(text)
            If Cevap Is Nothing Then MessageBox.Show(text, _baslik, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>Asks a yes/no question: yes is DialogResult.OK, no is Cancel.</summary>
        Public Function Sor(text As String, uyari As Boolean) As DialogResult
            Gecmis.Add(text)
            If Cevap IsNot Nothing Then Return Cevap(text)
            Dim result = MessageBox.Show(text, _baslik, MessageBoxButtons.YesNo, If(uyari, MessageBoxIcon.Warning, MessageBoxIcon.Question))
            Return If(result = DialogResult.Yes, DialogResult.OK, DialogResult.Cancel)
        End Function

    End Class

End Namespace
