' Stand-in for the maker's library (ObredexCommon.Obredex.Enums): Uygulama, the host application
' whose tables the module works on (Islemler.Uygulama).
Namespace ObredexCommon.Obredex.Enums

    ''' <summary>The host application; Eta (the default) is the module's own tables.</summary>
    Public Enum Uygulama
        Eta = 0
        TTech = 1
        Logo = 2
        Optik4GB = 3
        TURKISH_SOFT = 4
        NorlaRio = 5
        OneWare = 6
        Client = 7
    End Enum

End Namespace
