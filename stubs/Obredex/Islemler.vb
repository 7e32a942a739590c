' Stand-in for the maker's ObredexCommon.Islemler: the session of the signed-in user (connection,
' database names, user, application mode). The program's start fills it from its settings.
Namespace ObredexCommon

    Public Module Islemler

        ''' <summary>A command on the session's connection; forms copy its connection string.</summary>
        Public Command As New SqlCommand
        Public ApplicationName As String = ""
        Public SirketName As String = ""
        Public MasterName As String = ""
        Public KulKod As String = ""
        Public LayoutPath As String = ""
        Public Uygulama As Obredex.Enums.Uygulama = Obredex.Enums.Uygulama.Eta

        Public ReadOnly Property ConnectionString As String
            Get
                Return Command.Connection.ConnectionString
            End Get
        End Property

    End Module

End Namespace

Namespace ObredexCommon.Obredex.Enums

    ''' <summary>The host application whose tables the module works on; Eta is the module's own.</summary>
    Public Enum Uygulama
        Eta = 0
        TTech = 1
        Logo = 2
        Optik4GB = 3
        TURKISH_SOFT = 4
        NorlaRio = 5
        OneWare = 6
        Client = 7
    End Enum

End Namespace
