''' <summary>
''' Reads the bundled asset.db. DBInfo fills the version label and sets DBVersion and DBRelDate,
''' which the error logs and the supported-assets file use later. StandardEntriesList feeds each
''' asset row into the b* and z* fields and calls the parser for its classification.
''' DBSupportedAssets writes a text summary of the distinct asset names.
''' </summary>
Module mdlList_Standard
    Public Sub DBInfo()
        Try
            OpenAssetDB()
            ' Each DBInfo row overwrites the version fields and label, so with several rows the
            ' last one is shown.
            bSQLcommand.CommandText = "SELECT * FROM DBInfo"
            Dim sqlReader As SQLite.SQLiteDataReader = bSQLcommand.ExecuteReader

            While sqlReader.Read()
                DBVersion = sqlReader(0)
                DBRelDate = sqlReader(1)
                frmMain.lblDBVerVal.ForeColor = Color.Black
                frmMain.lblDBVerVal.Text = "Version: " & DBVersion & vbCrLf & DBRelDate
            End While
            sqlReader.Close()
            CloseAssetDB()
        Catch ex As Exception
            Dim LogErrorFile As IO.FileStream = New IO.FileStream(Application.StartupPath & "\error.log", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
            Dim LogErrorWrite As IO.StreamWriter = New IO.StreamWriter(LogErrorFile)
            LogErrorWrite.BaseStream.Seek(0, IO.SeekOrigin.End)
            LogErrorWrite.Write(Now & "; SGB.NET " & Application.ProductVersion & "; Database " & DBVersion & vbCrLf & "DBInfo: " & ex.Message & vbCrLf & vbCrLf)
            LogErrorWrite.Close()

            ' Any failure to open or read marks the database as unusable: it is logged, the files
            ' are deleted and the label shows "No Database" in red.
            CloseAssetDB()
            If System.IO.File.Exists("asset.db") Then
                System.IO.File.Delete("asset.db")
            End If
            If System.IO.File.Exists("asset.db.bak") Then
                System.IO.File.Delete("asset.db.bak")
            End If
            frmMain.lblDBVerVal.ForeColor = Color.Red
            frmMain.lblDBVerVal.Text = "No Database"
        End Try
    End Sub
    Public Sub StandardEntriesList()
        ' Skips detection when standard detection is off or the database file is missing.
        If DetectStandardDB = False Or System.IO.File.Exists("asset.db") = False Then
            Exit Sub
        Else
            OpenAssetDB()
            bSQLcommand.CommandText = "SELECT * FROM Assets ORDER BY Asset"
            Dim sqlReader As SQLite.SQLiteDataReader = bSQLcommand.ExecuteReader

            While sqlReader.Read()
                bAsset = sqlReader(0)
                zAsset = sqlReader(0)
                bDataLoc = sqlReader(1)
                zDataLoc = sqlReader(1)
                bAppendPath = sqlReader(2)
                zAppendPath = sqlReader(2)
                bMask = sqlReader(3)
                zMask = sqlReader(3)
                bRegLoc = sqlReader(4)
                zRegLoc = sqlReader(4)
                bNote = sqlReader(5)
                zNote = sqlReader(5)
                bCloudID = sqlReader(6)
                zCloudID = sqlReader(6)
                bClassification = sqlReader(7)
                zClassification = sqlReader(7)

                ' Application, Cache, Cloud and Flash entries are parsed only when their option
                ' flag is on. Game entries are always parsed. Any other classification is ignored.
                Select Case bClassification
                    Case "Application"
                        If DetectApplications = True Then bParseDataLoc()
                    Case "Cache"
                        If DetectCache = True Then bParseCacheDataLoc()
                    Case "Cloud"
                        If DetectCloud = True Then bParseCloudDataLoc()
                    Case "Flash"
                        If DetectFlash = True Then bParseFlashDataLoc()
                    Case "Game"
                        bParseDataLoc()
                End Select
            End While
            sqlReader.Close()
            CloseAssetDB()
        End If
    End Sub
    ''' <summary>
    ''' Lists distinct asset names without variant entries and counts them.
    ''' </summary>
    Public Sub DBSupportedAssets()
        Dim i As Integer = 0
        Dim sAsset As String = ""
        Dim sAssetTotal As String = ""

        If System.IO.File.Exists("asset.db") = False Then
            Exit Sub
        Else
            OpenAssetDB()
            bSQLcommand.CommandText = "SELECT DISTINCT Asset FROM Assets ORDER BY Asset"
            Dim sqlReader As SQLite.SQLiteDataReader = bSQLcommand.ExecuteReader
            While sqlReader.Read()
                sAsset = sqlReader(0)
                ' A name that contains any of the seven tags is skipped. For example, "Foo
                ' (Config)" is dropped and "Foo" is counted, so i counts base names only.
                If InStr(sAsset, "(Config)") = 0 AndAlso InStr(sAsset, "(Multiplayer Profiles)") = 0 AndAlso InStr(sAsset, "(Settings)") = 0 AndAlso InStr(sAsset, "(SkidRow)") = 0 AndAlso InStr(sAsset, "(Replays)") = 0 AndAlso InStr(sAsset, "(Creations)") = 0 AndAlso InStr(sAsset, "(Skins)") = 0 Then
                    sAssetTotal = sAssetTotal & sAsset & vbCrLf
                    i = i + 1
                End If
            End While
            sqlReader.Close()
            CloseAssetDB()

            ' FileMode.Create truncates any existing file, so the seek to the end lands at 0 and
            ' the summary replaces the old content.
            Dim SupportFile As IO.FileStream = New IO.FileStream(Application.StartupPath & "\supportedassets.txt", IO.FileMode.Create, IO.FileAccess.Write)
            Dim SupportFileWrite As IO.StreamWriter = New IO.StreamWriter(SupportFile)
            SupportFileWrite.BaseStream.Seek(0, IO.SeekOrigin.End)
            SupportFileWrite.Write("List of supported games and applications for database version " & DBVersion & " (" & DBRelDate & ")." & vbCrLf & vbCrLf & "Total count: " & i & vbCrLf & vbCrLf & sAssetTotal)
            SupportFileWrite.Close()
        End If
    End Sub

End Module
