' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta): Genel, general reads and
' writes on the caller's command (VAT rates, the company log SIRKETLOG).
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCommon.Obredex.Data.Eta

    Public Class Genel

        Private ReadOnly _command As SqlCommand

        Public Sub New(command As SqlCommand)
            _command = command
        End Sub

        ''' <summary>The rate (percent) of VAT section kdvNo in {masterName}..KDVKISIM; 0 when there is none.</summary>
        Public Function GetKdvOran(kdvNo As Integer, masterName As String) As Decimal
            Dim oran = Vt.Deger(_command, "SELECT KDVKISORAN FROM " & masterName & "..KDVKISIM WHERE KDVKISNO=@p0", kdvNo)
            Return If(oran Is Nothing, 0D, CDec(oran))
        End Function

        ''' <summary>
        ''' Records in SIRKETLOG who created the record (first time: ILK and SON) and who changed it
        ''' last (SON); one row per module, topic, kind and record. Runs on the caller's command,
        ''' inside its transaction when it has one.
        ''' </summary>
        Public Sub SetSirketLog(modul As Moduller, kulKod As String, refNo As Integer, kod As String, tip As SirlogKytTipi, konu As SirlogKonu)
            Dim tablo = Islemler.SirketName & "..SIRKETLOG"
            Dim anahtar = " WHERE SIRLOGMODUL=@p2 AND SIRLOGKONU=@p3 AND SIRLOGKYTTIPI=@p4 AND SIRLOGKYTREFNO=@p5"
            If Vt.Calistir(_command, "UPDATE " & tablo & " SET SIRLOGSONKULKOD=@p0, SIRLOGSONTAR=@p1, SIRLOGKYTKOD=@p6" & anahtar, kulKod, Now, CInt(modul), CInt(konu), CInt(tip), refNo, If(kod, "")) > 0 Then Return
            Vt.Calistir(_command, "INSERT INTO " & tablo & " (SIRLOGILKKULKOD, SIRLOGILKTAR, SIRLOGMODUL, SIRLOGKONU, SIRLOGKYTTIPI, SIRLOGKYTREFNO, SIRLOGKYTKOD, SIRLOGSONKULKOD, SIRLOGSONTAR) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p0, @p1)",
                        kulKod, Now, CInt(modul), CInt(konu), CInt(tip), refNo, If(kod, ""))
        End Sub

    End Class

End Namespace
