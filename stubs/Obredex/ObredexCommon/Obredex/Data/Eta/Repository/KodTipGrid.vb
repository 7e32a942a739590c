' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta.Repository): KodTipGrid, the
' grid cell editor that lists the code types of a line (KodTipi).
Imports DevExpress.XtraEditors.Repository
Imports ObredexCommon.Obredex.Enums.Eta

Namespace ObredexCommon.Obredex.Data.Eta.Repository

    Public Class KodTipGrid
        Inherits RepositoryItemLookUpEdit

        Public Sub New()
            DataSource = New Global.ObredexCommon.Obredex.Convert().EnumToDatatable(GetType(KodTipi))
            ValueMember = "ID"
            DisplayMember = "NAME"
        End Sub

    End Class

End Namespace
