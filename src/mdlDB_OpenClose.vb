''' <summary>
''' Opens and closes the two password-protected SQLite files kept beside the executable. Open sets
''' the connection, opens it and creates the shared command object. Close disposes that command and
''' then closes the connection, so each Open needs a matching Close.
''' </summary>
Module mdlDB_OpenClose
    Public Sub OpenAssetDB()
        bSQLconnect.ConnectionString = "Data Source=" & Application.StartupPath & "\asset.db;"
        bSQLconnect.SetPassword("<ASSET_DB_PASSWORD>")
        bSQLconnect.Open()
        ' Each open makes a fresh command, so parameters from an earlier use do not carry over.
        bSQLcommand = bSQLconnect.CreateCommand
    End Sub
    Public Sub OpenCustomDB()
        cSQLconnect.ConnectionString = "Data Source=" & Application.StartupPath & "\casset.db;"
        cSQLconnect.SetPassword("<CUSTOM_DB_PASSWORD>")
        cSQLconnect.Open()
        cSQLcommand = cSQLconnect.CreateCommand
    End Sub
    Public Sub CloseAssetDB()
        bSQLcommand.Dispose()
        bSQLconnect.Close()
    End Sub
    Public Sub CloseCustomDB()
        cSQLcommand.Dispose()
        cSQLconnect.Close()
    End Sub
End Module
