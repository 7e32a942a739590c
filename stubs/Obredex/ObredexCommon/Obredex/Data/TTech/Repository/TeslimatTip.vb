' Stand-in for the maker's library (ObredexCommon.Obredex.Data.TTech.Repository): TeslimatTip,
' which fills a lookup editor with the delivery types (TTESLIMATTIP).
Imports DevExpress.XtraEditors

Namespace ObredexCommon.Obredex.Data.TTech.Repository

    Public Class TeslimatTip

        ''' <summary>Lists the delivery types in hedef (Integer value TESID, shown by TESADI); again on each call.</summary>
        Public Sub New(command As SqlCommand, hedef As LookUpEdit)
            hedef.Properties.DataSource = Tablo(command)
            hedef.Properties.ValueMember = "TESID"
            hedef.Properties.DisplayMember = "TESADI"
        End Sub

        ''' <summary>The delivery types, by id.</summary>
        Friend Shared Function Tablo(command As SqlCommand) As DataTable
            Return Vt.Tablo(command, "SELECT TESID, TESADI FROM " & Islemler.SirketName & "..TTESLIMATTIP ORDER BY TESID")
        End Function

    End Class

End Namespace
