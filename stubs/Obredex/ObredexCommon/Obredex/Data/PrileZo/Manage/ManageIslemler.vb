' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.Manage): ManageIslemler,
' lookups of defined codes on the caller's command.
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCommon.Obredex.Data.PrileZo.Manage

    Public Class ManageIslemler

        Private ReadOnly _command As SqlCommand
        Private ReadOnly _masterName As String
        Private ReadOnly _kulKod As String

        Public Sub New(command As SqlCommand, masterName As String, kulKod As String)
            _command = command
            _masterName = masterName
            _kulKod = kulKod
        End Sub

        ''' <summary>True when kod is one of the special codes defined for the module's slot (1-3) in TOZELKOD.</summary>
        Public Function OzelKodKontrol(modul As Moduller, sira As Integer, kod As String) As Boolean
            Return CInt(Vt.Deger(_command, "SELECT COUNT(*) FROM " & Islemler.SirketName & "..TOZELKOD WHERE OZKMODUL=@p0 AND OZKSAHA=@p1 AND OZKKOD=@p2", CInt(modul), sira, If(kod, "").Trim)) > 0
        End Function

    End Class

End Namespace
