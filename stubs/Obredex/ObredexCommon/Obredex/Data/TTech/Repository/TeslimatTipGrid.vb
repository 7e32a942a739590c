' Stand-in for the maker's library (ObredexCommon.Obredex.Data.TTech.Repository): TeslimatTipGrid,
' a grid cell editor that lists the delivery types (TTESLIMATTIP).
Imports DevExpress.XtraEditors.Repository

Namespace ObredexCommon.Obredex.Data.TTech.Repository

    Public Class TeslimatTipGrid
        Inherits RepositoryItemLookUpEdit

        ''' <summary>Lists the delivery types (Integer value TESID, shown by TESADI).</summary>
        Public Sub New(command As SqlCommand)
            DataSource = TeslimatTip.Tablo(command)
            ValueMember = "TESID"
            DisplayMember = "TESADI"
            NullText = ""
        End Sub

    End Class

End Namespace
