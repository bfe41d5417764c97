''' <summary>
''' Builds the restore list from the .sgbzip archives at the top level of the save folder. Each
''' archive's comment carries the entry's fields one per line. They are copied into the z* fields
''' and passed to a parser chosen by classification. A file that fails to read is logged to
''' error.log and skipped, so one bad archive does not stop the scan.
''' </summary>
Module mdlList_Restore
    Public Sub RestoreEntriesList()

        If System.IO.Directory.Exists(frmMain.txtSavePath.Text) = False Then
            Exit Sub
        Else
            Dim rFiles As String() = System.IO.Directory.GetFiles(frmMain.txtSavePath.Text, "*.sgbzip", System.IO.SearchOption.TopDirectoryOnly)

            For Each File In rFiles
                Try
                    Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(File)
                        RestoreString = Split(zip.Comment, vbCrLf)
                    End Using

                    ' The display name comes from the file name. For example, "Game -
                    ' Saves.sgbzip" becomes "Game: Saves".
                    zAsset = System.IO.Path.GetFileName(File.Replace(".sgbzip", "")).Replace(" - ", ": ")
                    zDataLoc = RestoreString(2)
                    zAppendPath = RestoreString(3)
                    zMask = RestoreString(4)
                    zRegLoc = RestoreString(5)
                    zNote = RestoreString(6)
                    zCloudID = RestoreString(7)
                    zClassification = RestoreString(8)

                    ' Any other classification value matches no case, so that archive is not
                    ' parsed and is left out.
                    Select Case zClassification
                        Case "Cache"
                            zParseCacheDataLoc()
                        Case "Cloud"
                            zParseCloudDataLoc()
                        Case "Flash"
                            zParseFlashDataLoc()
                        Case "Game", "Application"
                            zParseDataLoc()
                    End Select
                Catch ex As Exception
                    ' OpenOrCreate followed by a seek to the end appends to the log instead of
                    ' overwriting it.
                    Dim LogErrorFile As IO.FileStream = New IO.FileStream(Application.StartupPath & "\error.log", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                    Dim LogErrorWrite As IO.StreamWriter = New IO.StreamWriter(LogErrorFile)
                    LogErrorWrite.BaseStream.Seek(0, IO.SeekOrigin.End)
                    LogErrorWrite.Write(Now & "; SGB.NET " & Application.ProductVersion & "; Database " & DBVersion & vbCrLf & "Restore List Population: " & IO.Path.GetFileName(File) & ": " & ex.Message & vbCrLf & vbCrLf)
                    LogErrorWrite.Close()
                End Try
            Next

        End If

    End Sub
End Module
