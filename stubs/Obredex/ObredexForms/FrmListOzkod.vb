' Stand-in for the maker's library (ObredexForms): FrmListOzkod, the list of a module's defined
' special codes. In pick mode (formDialog) a double-click or Enter on a row adds it to Result and
' closes with OK.
Imports ObredexCommon.Obredex.Enums

Namespace ObredexForms

    Public Class FrmListOzkod
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the special codes of the module's slot sira (1-3 header codes, 9 the line code), in pick mode.</summary>
        Public Sub New(sira As Integer, modul As Moduller)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property OzKod As String
        End Class

    End Class

End Namespace
