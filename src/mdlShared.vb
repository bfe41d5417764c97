Imports System.IO

Module mdlShared
    'Saves the checked state of each asset between database updates.
    Public Sub AssetCheckStateSave()
        Dim I As Int32 = 0
        ' Each asset name in the backup list becomes a key under the "Asset Selection" section of
        ' options.ini, with the item's checked state as its value in text form, such as "True"; an
        ' empty list writes nothing.
        For I = 0 To frmMain.b_lstDetected.Items.Count - 1
            OptionsINI.WriteString("Asset Selection", CStr(frmMain.b_lstDetected.Items.Item(I)), CStr(frmMain.b_lstDetected.GetItemChecked(I)))
        Next
    End Sub

    'Saves ignore list when updating the database.
    Public Sub IgnoreListSave()
        ' FileMode.Create truncates any existing file, so ignorelist.ini is rewritten in full from
        ' the current list box, one entry per line.
        Dim fs As New FileStream(System.Windows.Forms.Application.StartupPath & "\ignorelist.ini", FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        sw.BaseStream.Seek(0, SeekOrigin.End)
        Dim I As Int32 = 0
        For I = 0 To frmIgnore.lstIgnored.Items.Count - 1
            sw.Write(frmIgnore.lstIgnored.Items.Item(I) & vbNewLine)
        Next
        sw.Close()
    End Sub

    'Updates ignore list after updating the database.
    Public Sub IgnoreListUpdate()
        ' When the file is absent, IgnoreFile keeps its previous contents, which start as an empty
        ' array.
        If IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\ignorelist.ini") = True Then
            IgnoreFile = IO.File.ReadAllLines(System.Windows.Forms.Application.StartupPath & "\ignorelist.ini")
        End If
    End Sub

    'Clears entry information on both the backup and restore apps.
    Public Sub ClearEI()
        frmMain.txtEISavePathVal.Text = "Select an asset to view information."
        frmMain.lblEINote.Visible = False
        frmMain.txtEINoteVal.Text = ""
        frmMain.r_lblModDate.Text = ""
    End Sub

    'Shows entry information based on selection in the backup list.
    Public Sub BackupEI()
        ' Either condition routes to ClearEI, so an empty list or a missing selection shows the
        ' placeholder text instead of indexing the lists.
        If frmMain.b_lstDetected.SelectedIndex = -1 Or frmMain.b_lstDetected.Items.Count = 0 Then
            ClearEI()
        Else
            ' The selected index is used directly on b_arrDataLoc and b_arrNote, so those lists
            ' must hold the same entries in the same order as the list box items.
            frmMain.txtEISavePathVal.Text = CStr(mdlVariables.b_arrDataLoc.Item(frmMain.b_lstDetected.SelectedIndex))

            frmMain.txtEINoteVal.Text = CStr(mdlVariables.b_arrNote.Item(frmMain.b_lstDetected.SelectedIndex))
            ' The note label and box are shown only for a non-empty note.
            If mdlVariables.b_arrNote.Item(frmMain.b_lstDetected.SelectedIndex) <> "" Then
                frmMain.lblEINote.Visible = True
                frmMain.txtEINoteVal.Visible = True
            Else
                frmMain.lblEINote.Visible = False
                frmMain.txtEINoteVal.Visible = False
            End If
        End If
    End Sub

    'Shows entry information based on selection in the restore list.
    Public Sub RestoreEI()
        If frmMain.r_lstDetected.SelectedIndex = -1 Or frmMain.r_lstDetected.Items.Count = 0 Then
            ClearEI()
        Else
            frmMain.txtEISavePathVal.Text = CStr(mdlVariables.r_arrDataLoc.Item(frmMain.r_lstDetected.SelectedIndex))

            frmMain.txtEINoteVal.Text = CStr(mdlVariables.r_arrNote.Item(frmMain.r_lstDetected.SelectedIndex))
            If mdlVariables.r_arrNote.Item(frmMain.r_lstDetected.SelectedIndex) <> "" Then
                frmMain.lblEINote.Visible = True
                frmMain.txtEINoteVal.Visible = True
            Else
                frmMain.lblEINote.Visible = False
                frmMain.txtEINoteVal.Visible = False
            End If

            ' The backup file name is the save path plus the entry text with ": " turned into " -
            ' " and ".sgbzip" appended, so an entry "Game: Saves" is looked up as "Game -
            ' Saves.sgbzip".
            If File.Exists(frmMain.txtSavePath.Text & "\" & frmMain.r_lstDetected.Text.Replace(": ", " - ") & ".sgbzip") Then
                frmMain.r_lblModDate.Text = "Backup Time: " & IO.File.GetLastWriteTime(frmMain.txtSavePath.Text & "\" & frmMain.r_lstDetected.Text.Replace(": ", " - ") & ".sgbzip")
            Else
                frmMain.r_lblModDate.Text = "No backup found for this asset."
            End If
        End If
    End Sub

End Module
