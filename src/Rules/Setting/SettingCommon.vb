' Holds the entity's fixed name and description and builds the Jet OLE DB connection string for
' its Access archive. Archive reuses Common.EntityName as the database file name, so renaming the
' entity also changes which .mdb file is opened.
Namespace Rules.Setting
    Public Module Common
        '********************************************************************************
        'COSTANTI
        '********************************************************************************
        Friend EntityName As String = "PeopleLibrary"
        Friend EntityDescription As String = "Anagrafica"

        '********************************************************************************
        'Variabili di modulo
        '********************************************************************************

    End Module

    Public Module Archive
        '********************************************************************************
        'COSTANTI
        '********************************************************************************
        Private ArchivePassword As String = "<ARCHIVE_PASSWORD>"

        '********************************************************************************
        'FUNZIONI PROPRIETA
        '********************************************************************************
        Friend ReadOnly Property StringConnection() As String
            Get
                ' Joins the SDK's ServerPath and SettingCommonFolder with no separator between
                ' them, then adds a backslash and EntityName plus ".mdb", which here gives
                ' PeopleLibrary.mdb. The password is appended without quotes.
                Return "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DataPLAN_SDK.Rules.Setting.SettingArchive.ServerPath & DataPLAN_SDK.Rules.Setting.SettingArchive.SettingCommonFolder & "\" & EntityName & ".mdb;Jet OLEDB:Database Password=" & ArchivePassword
            End Get
        End Property

    End Module
End Namespace
