' Stand-in for the maker's library (ObredexComponents): userDetayTan, the user-defined extra fields
' of a record ("Kullanıcı Eklenen Kolonlar").
Imports ObredexCommon.Obredex.Enums

Namespace ObredexComponents

    Public Class userDetayTan
        Inherits DevExpress.XtraEditors.XtraUserControl

        ''' <summary>Shows the extra fields of record refNo of the module (refNo -1 = a new record).</summary>
        Public Sub Doldur(kaynak As Moduller, refNo As Integer, kod As String)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Stores the shown values for record refNo, on the caller's command (inside its transaction).</summary>
        Public Sub Kaydet(refNo As Integer, kaynak As Moduller, kod As String, tip As Integer, command As SqlCommand)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
