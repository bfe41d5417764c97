''' <summary>
''' Manages the user's own entries in casset.db. CustomEntriesList creates the database on first run
''' or feeds each row into the detection fields. The other routines list, add, load for editing,
''' save and remove rows, driven by the frmCustom forms. Each one opens the database, runs a single
''' statement and closes it again. Each returns early when the file is missing, except the first,
''' which creates it.
''' </summary>
Module mdlList_Custom
    Public Sub CustomEntriesList()
        ' On first run the file does not exist, so an empty table with the five text columns is
        ' created. The routine then returns, because there are no rows to read yet.
        If System.IO.File.Exists(Application.StartupPath & "\casset.db") = False Then
            OpenCustomDB()
            cSQLcommand.CommandText = _
                "CREATE TABLE Assets(" & _
                "Asset TEXT, " & _
                "DataLoc TEXT, " & _
                "Mask TEXT, " & _
                "RegLoc TEXT, " & _
                "Note TEXT);"
            cSQLcommand.ExecuteNonQuery()
            CloseCustomDB()
            Exit Sub
        ElseIf DetectCustomDB = False Then
            Exit Sub
        Else
            OpenCustomDB()
            cSQLcommand.CommandText = "SELECT * FROM Assets"
            Dim sqlReader As SQLite.SQLiteDataReader = cSQLcommand.ExecuteReader

            ' Each row fills both the b* and z* copies. This table has no AppendPath, CloudID or
            ' Classification column, so each row gets an empty AppendPath and CloudID and is a
            ' Game, which the restore list resolves as bParseDataLoc does here.
            While sqlReader.Read()
                zAppendPath = ""
                zCloudID = ""
                zClassification = "Game"
                bAsset = sqlReader(0)
                zAsset = sqlReader(0)
                bDataLoc = sqlReader(1)
                zDataLoc = sqlReader(1)
                bMask = sqlReader(2)
                zMask = sqlReader(2)
                bRegLoc = sqlReader(3)
                zRegLoc = sqlReader(3)
                bNote = sqlReader(4)
                zNote = sqlReader(4)
                bParseDataLoc()
            End While
            sqlReader.Close()
            CloseCustomDB()
        End If
    End Sub
    ''' <summary>
    ''' Fills the custom list box with asset names sorted alphabetically. The b* fields end up
    ''' holding only the last row read.
    ''' </summary>
    Public Sub LoadCustomList()
        If System.IO.File.Exists(Application.StartupPath & "\casset.db") = False Then
            Exit Sub
        Else
            OpenCustomDB()
            cSQLcommand.CommandText = "SELECT * FROM Assets ORDER BY Asset"
            Dim sqlReader As SQLite.SQLiteDataReader = cSQLcommand.ExecuteReader

            While sqlReader.Read()
                bAsset = sqlReader(0)
                bDataLoc = sqlReader(1)
                bMask = sqlReader(2)
                bRegLoc = sqlReader(3)
                bNote = sqlReader(4)
                frmCustom.lstCustomEntries.Items.Add(bAsset)
            End While
            sqlReader.Close()
            CloseCustomDB()
        End If
    End Sub
    ''' <summary>
    ''' Inserts one row. Values are bound in the table's column order: Asset, DataLoc, Mask, RegLoc,
    ''' Note.
    ''' </summary>
    Public Sub AddCustomEntry()
        If System.IO.File.Exists(Application.StartupPath & "\casset.db") = False Then
            Exit Sub
        Else
            OpenCustomDB()
            cSQLcommand.CommandText = _
            "INSERT INTO Assets VALUES(@Asset, @DataLoc, @Mask, @RegLoc, @Note);"
            ' Parameters go on the command that OpenCustomDB has just created, so each call starts
            ' with none.
            cSQLcommand.Parameters.AddWithValue("@Asset", frmCustom_Add.txtAddAsset.Text)
            cSQLcommand.Parameters.AddWithValue("@DataLoc", frmCustom_Add.txtAddDataLoc.Text)
            cSQLcommand.Parameters.AddWithValue("@Mask", frmCustom_Add.txtAddMask.Text)
            cSQLcommand.Parameters.AddWithValue("@RegLoc", frmCustom_Add.txtAddRegLoc.Text)
            cSQLcommand.Parameters.AddWithValue("@Note", frmCustom_Add.txtAddNote.Text)
            cSQLcommand.ExecuteNonQuery()
            CloseCustomDB()
        End If
    End Sub
    ''' <summary>
    ''' Loads the row whose Asset equals the selected list text into the edit form. If several rows
    ''' share that name, the last one read fills the form.
    ''' </summary>
    Public Sub EditCustomEntryLoad()
        If System.IO.File.Exists(Application.StartupPath & "\casset.db") = False Then
            Exit Sub
        Else
            OpenCustomDB()
            ' Doubling each single quote keeps a name such as O'Neil inside the quoted literal.
            cSQLcommand.CommandText = "SELECT * FROM Assets WHERE Asset = '" & frmCustom.lstCustomEntries.Text.Replace("'", "''") & "'"
            Dim sqlReader As SQLite.SQLiteDataReader = cSQLcommand.ExecuteReader()

            While sqlReader.Read()
                bAsset = sqlReader(0)
                bDataLoc = sqlReader(1)
                bMask = sqlReader(2)
                bRegLoc = sqlReader(3)
                bNote = sqlReader(4)

                frmCustom_Edit.txtEditAsset.Text = bAsset
                frmCustom_Edit.txtEditDataLoc.Text = bDataLoc
                frmCustom_Edit.txtEditMask.Text = bMask
                frmCustom_Edit.txtEditRegLoc.Text = bRegLoc
                frmCustom_Edit.txtEditNote.Text = bNote
            End While
            sqlReader.Close()
            CloseCustomDB()
        End If
    End Sub
    ''' <summary>
    ''' Writes the edit form back to every row whose Asset matches the selected list item.
    ''' </summary>
    Public Sub EditCustomEntrySave()
        If System.IO.File.Exists(Application.StartupPath & "\casset.db") = False Then
            Exit Sub
        Else
            OpenCustomDB()
            cSQLcommand.CommandText = _
                "UPDATE Assets SET " & _
                "Asset = '" & frmCustom_Edit.txtEditAsset.Text.Replace("'", "''") & "', " & _
                "DataLoc = '" & frmCustom_Edit.txtEditDataLoc.Text.Replace("'", "''") & "', " & _
                "Mask = '" & frmCustom_Edit.txtEditMask.Text.Replace("'", "''") & "', " & _
                "RegLoc = '" & frmCustom_Edit.txtEditRegLoc.Text.Replace("'", "''") & "', " & _
                "Note = '" & frmCustom_Edit.txtEditNote.Text.Replace("'", "''") & "' " & _
                "WHERE Asset = '" & frmCustom.lstCustomEntries.Text.Replace("'", "''") & "';"
            cSQLcommand.ExecuteNonQuery()
            CloseCustomDB()
        End If
    End Sub
    ''' <summary>
    ''' Deletes every row with the selected asset name, including duplicates.
    ''' </summary>
    Public Sub RemoveCustomEntry()
        If System.IO.File.Exists(Application.StartupPath & "\casset.db") = False Then
            Exit Sub
        Else
            OpenCustomDB()
            cSQLcommand.CommandText = "DELETE FROM Assets WHERE Asset = '" & frmCustom.lstCustomEntries.Text.Replace("'", "''") & "';"
            cSQLcommand.ExecuteNonQuery()
            CloseCustomDB()
        End If
    End Sub
End Module
