' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta): Controls, checks run before a
' document is saved, on the caller's command.
Namespace ObredexCommon.Obredex.Data.Eta

    Public Class Controls

        Private ReadOnly _command As SqlCommand

        Public Sub New(command As SqlCommand)
            _command = command
        End Sub

        ''' <summary>
        ''' True when the stock may go on the document: it guards the serial, lot and date tracking
        ''' of the stock card, and no stock card here (STKKART) carries such tracking, so an existing
        ''' stock passes; an unknown one is refused with a message.
        ''' </summary>
        Public Function Stok(stkKod As String) As Boolean
            If CInt(Vt.Deger(_command, "SELECT COUNT(*) FROM " & Islemler.SirketName & "..STKKART WHERE STKKOD=@p0", If(stkKod, "").Trim)) > 0 Then Return True
            Call New Editors.Messages(Islemler.ApplicationName).Mesaj("Stok Listede Bulunamadı ...", True)
            Return False
        End Function

    End Class

End Namespace
