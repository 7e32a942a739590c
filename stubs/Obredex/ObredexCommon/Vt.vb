' Stand-in for the maker's library (ObredexCommon): Vt, how the stand-in's services run their SQL.
' Each statement runs on the connection and transaction of the command the caller handed over
' (so writes join the caller's transaction), with values as parameters @p0, @p1...; a closed
' connection is opened for the statement and closed again.
Namespace ObredexCommon

    Friend Module Vt

        ''' <summary>The rows the query returns.</summary>
        Friend Function Tablo(komut As SqlCommand, sql As String, ParamArray degerler As Object()) As DataTable
            Return Calis(komut, sql, degerler, Function(k)
                                                   Dim dt As New DataTable
                                                   Call New SqlDataAdapter(k).Fill(dt)
                                                   Return dt
                                               End Function)
        End Function

        ''' <summary>The first column of the first row, or Nothing when there is no row.</summary>
        Friend Function Deger(komut As SqlCommand, sql As String, ParamArray degerler As Object()) As Object
            Return Calis(komut, sql, degerler, Function(k)
                                                   Dim sonuc = k.ExecuteScalar
                                                   Return If(IsDBNull(sonuc), Nothing, sonuc)
                                               End Function)
        End Function

        ''' <summary>Runs the statement; the number of rows it touched.</summary>
        Friend Function Calistir(komut As SqlCommand, sql As String, ParamArray degerler As Object()) As Integer
            Return Calis(komut, sql, degerler, Function(k) k.ExecuteNonQuery)
        End Function

        Private Function Calis(Of T)(komut As SqlCommand, sql As String, degerler As Object(), islem As Func(Of SqlCommand, T)) As T
            Dim baglanti = komut.Connection
            Dim ac = baglanti.State <> ConnectionState.Open
            If ac Then baglanti.Open()
            Try
                Using k As New SqlCommand(sql, baglanti, komut.Transaction)
                    For i = 0 To degerler.Length - 1
                        k.Parameters.AddWithValue("@p" & i, If(degerler(i), DBNull.Value))
                    Next
                    Return islem(k)
                End Using
            Finally
                If ac Then baglanti.Close()
            End Try
        End Function

    End Module

End Namespace
