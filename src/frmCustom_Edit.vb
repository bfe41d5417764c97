' Edits one existing custom entry. On load the form restores its saved window position from the
' options INI and fills its fields through EditCustomEntryLoad, and on close it writes the
' position back. The edit button checks the name, folder, mask and optional registry key, then
' saves through EditCustomEntrySave. It also renames the item selected in
' frmCustom.lstCustomEntries, so that list's selection must still point at the entry being edited.
Imports System.IO
Public Class frmCustom_Edit

    Private Sub frmCustom_Edit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.AppIcon
        EditEntryX = OptionsINI.GetString("Window Settings", "EditEntryX", "")
        EditEntryY = OptionsINI.GetString("Window Settings", "EditEntryY", "")
        ' VB compares a String with Nothing as an empty string, so the saved position is applied
        ' only when both settings are non-empty; CInt throws if either is not numeric.
        If EditEntryX <> Nothing And EditEntryY <> Nothing Then
            Me.Left = CInt(EditEntryX)
            Me.Top = CInt(EditEntryY)
        End If
        EditCustomEntryLoad()
    End Sub

    Private Sub frmCustom_Edit_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close, including the Close after a successful edit, so the last
        ' position is always stored.
        OptionsINI.WriteString("Window Settings", "EditEntryX", Me.Left)
        OptionsINI.WriteString("Window Settings", "EditEntryY", Me.Top)
    End Sub

    ''' <summary>
    ''' This fires on every keystroke and when EditClear sets the placeholder text, which shows RedX
    ''' unless a folder by that name exists.
    ''' </summary>
    Private Sub txtEditDataLoc_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEditDataLoc.TextChanged
        If Directory.Exists(txtEditDataLoc.Text) Then
            pctEditDLV.Image = My.Resources.GreenCheck
        Else
            pctEditDLV.Image = My.Resources.RedX
        End If
    End Sub

    Private Sub btnEditBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnEditBrowse.Click
        ' The dialog result is ignored; on cancel SelectedPath keeps its earlier value, and the
        ' Exists check stops an empty path from replacing the text.
        EditBrowse.ShowDialog()
        If Directory.Exists(EditBrowse.SelectedPath) Then
            txtEditDataLoc.Text = EditBrowse.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order, and the first failure shows its message and exits before anything
    ''' is saved.
    ''' </summary>
    Private Sub btnEditEntry_Click(sender As System.Object, e As System.EventArgs) Handles btnEditEntry.Click
        If txtEditAsset.Text.Trim = "" Then
            MessageBox.Show("You must specify a name.", "Unable To Edit Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Directory.Exists(txtEditDataLoc.Text) = False Then
            MessageBox.Show("You must specify a save location.", "Unable To Edit Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtEditMask.Text.Trim = "" Then
            MessageBox.Show("You must specify a mask.", "Unable To Edit Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The registry path is optional; a blank field skips all three hive checks.
        If txtEditRegLoc.Text.Trim <> "" Then
            If InStr(txtEditRegLoc.Text, "HKEY_CURRENT_USER\") <> 0 Then
                Dim RegTest As Microsoft.Win32.RegistryKey
                Dim RegNoHive As String = txtEditRegLoc.Text.Replace("HKEY_CURRENT_USER\", "")
                ' The key must already exist; it is opened only to read. Replace strips every
                ' occurrence of the hive prefix, not just the leading one.
                RegTest = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegNoHive)
                If RegTest Is Nothing Then
                    MessageBox.Show("Invalid registry key specified. Please use a fully qualified registry path.", "Unable To Edit Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                RegTest.Dispose()
            End If
            ' A path containing both prefixes is tested against both hives, and the prefix may
            ' appear anywhere in the text, not only at the start.
            If InStr(txtEditRegLoc.Text, "HKEY_LOCAL_MACHINE\") <> 0 Then
                Dim RegTest As Microsoft.Win32.RegistryKey
                Dim RegNoHive As String = txtEditRegLoc.Text.Replace("HKEY_LOCAL_MACHINE\", "")
                RegTest = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RegNoHive)
                If RegTest Is Nothing Then
                    MessageBox.Show("Invalid registry key specified. Please use a fully qualified registry path.", "Unable To Edit Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                RegTest.Dispose()
            End If
            If InStr(txtEditRegLoc.Text, "HKEY_LOCAL_MACHINE\") = 0 And InStr(txtEditRegLoc.Text, "HKEY_CURRENT_USER\") = 0 Then
                MessageBox.Show("Invalid registry hive specified.", "Unable To Edit Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Saving is allowed when the name equals the selected item's text or matches no item. For
        ' example, with items "A" and "B" and "A" selected, "A" or "C" saves but "B" is rejected.
        If txtEditAsset.Text = frmCustom.lstCustomEntries.Text Or frmCustom.lstCustomEntries.Items.Contains(txtEditAsset.Text) = False Then
            EditCustomEntrySave()
            ' The list is renamed only after EditCustomEntrySave returns; a SelectedIndex of -1
            ' here would throw.
            frmCustom.lstCustomEntries.Items(frmCustom.lstCustomEntries.SelectedIndex) = txtEditAsset.Text
            Me.EditClear()
            Me.Close()
            Me.Dispose()
        Else
            MessageBox.Show("Unable to save changes to """ + txtEditAsset.Text + """ to the custom database because another entry exists with that name. You will need to change the name to complete the edit.", "Unable To Edit Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub btnEditClear_Click(sender As System.Object, e As System.EventArgs) Handles btnEditClear.Click
        EditClear()
    End Sub

    ''' <summary>
    ''' This restores the fields to their blank defaults: the placeholder folder text, which also
    ''' turns the folder icon red, and an all-files mask.
    ''' </summary>
    Public Sub EditClear()
        txtEditAsset.Clear()
        txtEditDataLoc.Text = "No folder selected."
        txtEditMask.Text = "*.*"
        txtEditRegLoc.Clear()
        txtEditNote.Clear()
    End Sub

End Class
