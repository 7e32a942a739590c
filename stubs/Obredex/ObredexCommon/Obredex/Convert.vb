' Stand-in for the maker's library (ObredexCommon.Obredex): Convert, conversions between enums,
' numbers, dates and the text forms the SQL and the lookups use.
Imports System.ComponentModel
Imports System.Globalization

Namespace ObredexCommon.Obredex

    Public Class Convert

        ''' <summary>"The empty date" of the program: empty or invalid dates become this.</summary>
        Private Shared ReadOnly BosTarih As New Date(1900, 1, 1)

        ''' <summary>
        ''' The members of an enum as rows ID (its value) and NAME (its Description, or its name), in
        ''' declaration order; a value that repeats keeps its first member only.
        ''' </summary>
        Public Function EnumToDatatable(tip As Type) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("ID", GetType(Integer))
            dt.Columns.Add("NAME", GetType(String))
            For Each alan In tip.GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static).OrderBy(Function(f) f.MetadataToken)
                Dim id = System.Convert.ToInt32(alan.GetValue(Nothing))
                If dt.Select("ID = " & id).Length > 0 Then Continue For
                Dim aciklama = CType(Attribute.GetCustomAttribute(alan, GetType(DescriptionAttribute)), DescriptionAttribute)
                dt.Rows.Add(id, If(aciklama IsNot Nothing, aciklama.Description, alan.Name))
            Next
            Return dt
        End Function

        ''' <summary>
        ''' A number, or number text in the current culture, as an invariant SQL literal ("1234.5");
        ''' empty text, Nothing and DBNull give "0".
        ''' </summary>
        Public Function DecimalToSting(deger As Object) As String
            If deger Is Nothing OrElse IsDBNull(deger) Then Return "0"
            Dim sayi As Decimal
            If TypeOf deger Is String Then
                Dim text = CStr(deger).Trim
                If text = "" Then Return "0"
                sayi = Decimal.Parse(text, NumberStyles.Number Or NumberStyles.AllowExponent, CultureInfo.CurrentCulture)
            Else
                sayi = System.Convert.ToDecimal(deger, CultureInfo.CurrentCulture)
            End If
            Return sayi.ToString("0.############################", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' A date, or date text (current culture, or yyyyMMdd[ HH:mm[:ss]]), as a Date; empty or
        ''' invalid gives 1900-01-01.
        ''' </summary>
        Public Function StringToDate(deger As Object) As Date
            If deger Is Nothing OrElse IsDBNull(deger) Then Return BosTarih
            If TypeOf deger Is Date Then Return CDate(deger)
            Dim text = deger.ToString.Trim
            Dim tarih As Date
            If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, tarih) Then Return tarih
            If Date.TryParseExact(text, {"yyyyMMdd", "yyyyMMdd HH:mm", "yyyyMMdd HH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, tarih) Then Return tarih
            Return BosTarih
        End Function

    End Class

End Namespace
