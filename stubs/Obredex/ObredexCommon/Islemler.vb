' Stand-in for the maker's library (ObredexCommon): the Islemler module, the session of the
' signed-in user (connection, database names, user, licence flags, application mode) and a few
' helpers the forms call unqualified. The program's start fills it from its settings.
Imports ObredexCommon.Obredex
Imports ObredexCommon.Oturum

Namespace ObredexCommon

    Public Module Islemler

        ''' <summary>A command on the session's connection; forms copy its connection string.</summary>
        Public Command As New SqlCommand
        Public ApplicationName As String = ""
        Public SirketName As String = ""
        Public MasterName As String = ""
        Public LayoutPath As String = ""
        Public Uygulama As Enums.Uygulama = Enums.Uygulama.Eta

        ' The signed-in user.
        Public KulKod As String = ""
        Public KulAdi As String = ""
        Public KulSevNo As Integer
        Public KulDepartman As String = ""
        Public KulInfo As New KullaniciBilgi

        ''' <summary>Licensed modules: one row, every flag False (no module is licensed here).</summary>
        Public Config As New List(Of ModulLisans) From {New ModulLisans}
        ''' <summary>Decimal places of quantities, prices and currency amounts.</summary>
        Public HaneBoy As New HaneBoyAyar
        Public Ozellikler As New IsletmeOzellik

        ''' <summary>Salespeople (SATPLSKOD, SATPLSUNVAN) and users (KULKOD, KULADI) for lookups.</summary>
        Public DtPlasiyerler As DataTable = Tablo("SATPLSKOD", "SATPLSUNVAN")
        Public DtKullanicilar As DataTable = Tablo("KULKOD", "KULADI")

        Public ReadOnly Property ConnectionString As String
            Get
                Return Command.Connection.ConnectionString
            End Get
        End Property

        ''' <summary>Shows a message box, as Messages.Mesaj does.</summary>
        Public Sub Mesaj(text As String, uyari As Boolean)
            Call New Editors.Messages(ApplicationName).Mesaj(text, uyari)
        End Sub

        ''' <summary>A number (or number text) as an invariant SQL literal: "1234.5"; empty gives "0".</summary>
        Public Function DecimalToSting(deger As Object) As String
            Return New Obredex.Convert().DecimalToSting(deger)
        End Function

        ''' <summary>A date (or date text) as "yyyyMMdd"; empty gives "".</summary>
        Public Function DateToSting(deger As Object) As String
            If deger Is Nothing OrElse IsDBNull(deger) OrElse deger.ToString.Trim = "" Then Return ""
            Dim tarih = If(TypeOf deger Is Date, CDate(deger), Date.Parse(deger.ToString.Trim, Globalization.CultureInfo.CurrentCulture))
            Return tarih.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The Description text of an enum member, or its name when it has none.</summary>
        Public Function EnumToDescriptionStr(deger As [Enum]) As String
            Dim alan = deger.GetType.GetField(deger.ToString)
            If alan Is Nothing Then Return deger.ToString
            Dim aciklama = CType(Attribute.GetCustomAttribute(alan, GetType(ComponentModel.DescriptionAttribute)), ComponentModel.DescriptionAttribute)
            Return If(aciklama IsNot Nothing, aciklama.Description, alan.Name)
        End Function

        Private Function Tablo(ParamArray kolonlar As String()) As DataTable
            Dim dt As New DataTable
            For Each k In kolonlar
                dt.Columns.Add(k, GetType(String))
            Next
            Return dt
        End Function

    End Module

End Namespace
