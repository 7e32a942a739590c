' Stand-in for the maker's library (ObredexCommon.Obredex.Data.TTech.Repository): TeslimatTipGrid,
' a grid cell editor that lists the delivery types.
Imports DevExpress.XtraEditors.Repository

Namespace ObredexCommon.Obredex.Data.TTech.Repository

    Public Class TeslimatTipGrid
        Inherits RepositoryItemLookUpEdit

        ''' <summary>Lists the delivery types (Integer value, shown by name).</summary>
        Public Sub New(command As SqlCommand)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
