' Stand-in for the maker's library (ObredexCommon.Obredex.Params): fixed topic numbers the program
' joins into its SQL (Params.TDepoAmbalaj ...), those of TTEKHARTOPLAM.THTKONU and
' TTEKFISTOPLAM.TFTKONU.
Namespace ObredexCommon.Obredex.Params

    Public Module Sabitler
        ''' <summary>THTKONU of a line's packaging text.</summary>
        Public Const TDepoAmbalaj As Integer = 1
        ''' <summary>THTKONU of a line's packaging quantity.</summary>
        Public Const TDepoAmbalajMik As Integer = 2
        ''' <summary>TFTKONU of the deposit (Kapora) row: amount in TFTTUTAR, currency in TFTACIKLAMA1.</summary>
        Public Const TFisTTeList As Integer = 6759
    End Module

End Namespace
