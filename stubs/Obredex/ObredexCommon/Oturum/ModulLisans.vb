' Stand-in for the maker's library (ObredexCommon): the type of a row of Islemler.Config, the
' licensed-module flags. They start False and nothing here turns one on: no module is licensed
' (a test of a job behind a flag sets that flag itself).
Namespace ObredexCommon.Oturum

    Public Class ModulLisans
        Public Property MdlCari As Boolean
        Public Property MdlCrm As Boolean
        Public Property MdlDisTicaret As Boolean
        Public Property MdlHizmet As Boolean
        Public Property MdlSatisSonrasiDestekTeklif As Boolean
        Public Property MdlSatisSonrasiDestekTeklifOnay As Boolean
        Public Property MdlTeklif As Boolean
        Public Property MdlTeklifOnay As Boolean
        Public Property MdlTeklifSolvavia As Boolean
        Public Property MdlUrun As Boolean
    End Class

End Namespace
