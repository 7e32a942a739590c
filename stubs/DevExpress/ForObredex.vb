' Stand-in for DevExpress, minimal: the DevExpress types that the Obredex stand-in's declarations
' name and that this branch's DevExpress stand-in does not have yet. To be dropped when the full
' DevExpress stand-in arrives.
Namespace DevExpress.XtraEditors

    ''' <summary>A lookup editor (Obredex's TeslimatTip fills one).</summary>
    Public Class LookUpEdit
        Inherits ButtonEdit
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>A lookup cell editor: lists DataSource's rows, keeps ValueMember, shows DisplayMember.</summary>
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Public Property DataSource As Object
        Public Property ValueMember As String = ""
        Public Property DisplayMember As String = ""
    End Class

End Namespace
