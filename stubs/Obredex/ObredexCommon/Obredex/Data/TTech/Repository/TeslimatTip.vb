' Stand-in for the maker's library (ObredexCommon.Obredex.Data.TTech.Repository): TeslimatTip,
' which fills a lookup editor with the delivery types.
Imports DevExpress.XtraEditors

Namespace ObredexCommon.Obredex.Data.TTech.Repository

    Public Class TeslimatTip

        ''' <summary>Lists the delivery types in hedef (Integer value, shown by name).</summary>
        Public Sub New(command As SqlCommand, hedef As LookUpEdit)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
