' Collects a custom entry (name, save folder, file mask, optional registry key and note),
' validates it, passes it to AddCustomEntry and then lists the name on frmCustom. The window
' position is read from the options INI on load and written back on closing. Closing also resets
' the fields through AddClear. The folder box shows a check or X image whenever its text changes,
' whether the text was typed or set by the folder browser.
Option Explicit On 

Imports Microsoft.Win32

Public Class frmCustom_Add

    'On form load do a few things.
    Private Sub frmCustom_Add_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set form icon.
        Me.Icon = My.Resources.AppIcon

        'Get window position.
        AddEntryX = OptionsINI.GetString("Window Settings", "AddEntryX", "")
        AddEntryY = OptionsINI.GetString("Window Settings", "AddEntryY", "")
        ' An empty stored string compares equal to Nothing in VB, so the saved position is applied
        ' only when both coordinates were found.
        If AddEntryX <> Nothing And AddEntryY <> Nothing Then
            Me.Left = CInt(AddEntryX)
            Me.Top = CInt(AddEntryY)
        End If
    End Sub

    Private Sub frmCustom_Add_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Write window position to disk.
        OptionsINI.WriteString("Window Settings", "AddEntryX", Me.Left)
        OptionsINI.WriteString("Window Settings", "AddEntryY", Me.Top)
        ' The fields are reset on every close, including from the title bar.
        AddClear()
    End Sub

    'Opens folder browser to select save data location.
    Private Sub btnAddBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddBrowse.Click
        AddBrowse.ShowDialog()
        ' Only an existing folder is copied into the box, and setting the text runs the
        ' TextChanged handler that updates the indicator image.
        If IO.Directory.Exists(AddBrowse.SelectedPath) Then
            txtAddDataLoc.Text = AddBrowse.SelectedPath
        End If
    End Sub

    'Displays a green check if the data directory is valid. Red X is invalid.
    Private Sub txtAddDataLoc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddDataLoc.TextChanged
        If IO.Directory.Exists(txtAddDataLoc.Text) Then
            pctAddDLV.Image = My.Resources.GreenCheck
        Else
            pctAddDLV.Image = My.Resources.RedX
        End If
    End Sub

    'Add custom entry.
    Private Sub btnAddEntry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddEntry.Click
        If txtAddAsset.Text.Trim = "" Then
            MessageBox.Show("You must specify a name.", "Unable To Add Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The placeholder text "No folder selected." fails this check, so a real folder must be
        ' chosen or typed.
        If Not IO.Directory.Exists(txtAddDataLoc.Text) Then
            MessageBox.Show("You must specify a save location.", "Unable To Add Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtAddMask.Text.Trim = "" Then
            MessageBox.Show("You must specify a mask.", "Unable To Add Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The registry location is optional. The hive prefix is removed, so
        ' "HKEY_CURRENT_USER\Software\X" opens "Software\X" under CurrentUser, only to confirm
        ' that the key exists before it is disposed.
        If txtAddRegLoc.Text.Trim <> "" Then
            If InStr(txtAddRegLoc.Text, "HKEY_CURRENT_USER\") <> 0 Then
                Dim cUser As RegistryKey
                Dim USERreg As String = txtAddRegLoc.Text.Replace("HKEY_CURRENT_USER\", "")
                cUser = Registry.CurrentUser.OpenSubKey(USERreg)
                If cUser Is Nothing Then
                    MessageBox.Show("Invalid registry key specified. Please use a fully qualified registry path.", "Unable To Add Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                cUser.Dispose()
            End If
            If InStr(txtAddRegLoc.Text, "HKEY_LOCAL_MACHINE\") <> 0 Then
                Dim lMachine As RegistryKey
                Dim LMreg As String = txtAddRegLoc.Text.Replace("HKEY_LOCAL_MACHINE\", "")
                lMachine = Registry.LocalMachine.OpenSubKey(LMreg)
                If lMachine Is Nothing Then
                    MessageBox.Show("Invalid registry key specified. Please use a fully qualified registry path.", "Unable To Add Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                lMachine.Dispose()
            End If
            ' Text that contains neither prefix, such as "HKCU\Software", skips both checks above
            ' and is rejected here.
            If InStr(txtAddRegLoc.Text, "HKEY_LOCAL_MACHINE\") = 0 And InStr(txtAddRegLoc.Text, "HKEY_CURRENT_USER\") = 0 Then
                MessageBox.Show("Invalid registry hive specified.", "Unable To Add Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' Items.Contains compares strings exactly and case-sensitively, and it uses the untrimmed
        ' name, although the emptiness check above used the trimmed one.
        If frmCustom.lstCustomEntries.Items.Contains(txtAddAsset.Text) = False Then
            AddCustomEntry()
            frmCustom.lstCustomEntries.Items.Add(txtAddAsset.Text)
            frmCustom.btnClearAll.Enabled = True
            ' The count is read after the Add, so it includes the new entry.
            frmCustom.lblCustomAssets.Text = "Custom Assets: " & frmCustom.lstCustomEntries.Items.Count
            AddClear()
            ' Closing raises FormClosing, which saves the position and clears the fields again.
            Me.Close()
            Me.Dispose()
        Else
            MessageBox.Show("Unable to add """ & txtAddAsset.Text & """ to the custom database because it already exists. You can edit the entry by selecting """ & txtAddAsset.Text & """ from the list and click Edit Entry.", "Unable To Add Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    'Clear all fields.
    Private Sub btnAddClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddClear.Click
        AddClear()
    End Sub

    'Clears all fields on form.
    Public Sub AddClear()
        txtAddAsset.Clear()
        txtAddDataLoc.Text = "No folder selected."
        txtAddMask.Text = "*.*"
        txtAddRegLoc.Clear()
        txtAddNote.Clear()
    End Sub

End Class
