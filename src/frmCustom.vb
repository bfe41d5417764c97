''' <summary>
''' Shows the list of custom entries, restoring the window position saved in OptionsINI on load and
''' writing it back on close. Edit and Remove follow the list selection, and Clear All follows
''' whether the list has entries. Each removal calls RemoveCustomEntry while the target item is
''' selected, then drops it from the list box and refreshes the count label.
''' </summary>
Public Class frmCustom
    Private Sub frmCustom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.AppIcon

        'reads the x and y of the window to set it (if saved)
        CustomX = OptionsINI.GetString("Window Settings", "CustomX", "")
        ' Both keys default to an empty string, which VB treats as equal to Nothing, so the
        ' position is applied only when both were saved; each must be numeric text for CInt.
        CustomY = OptionsINI.GetString("Window Settings", "CustomY", "")
        If CustomX <> Nothing And CustomY <> Nothing Then
            Me.Left = CInt(CustomX)
            Me.Top = CInt(CustomY)
        End If

        CustomEntriesList()
        LoadCustomList()

        ' Clear All is enabled only when the list has entries.
        If lstCustomEntries.Items.Count <> 0 Then
            btnClearAll.Enabled = True
        End If

        lblCustomAssets.Text = "Custom Assets: " & lstCustomEntries.Items.Count()

        'selects lstCustomEntries (UI improvement)
        lstCustomEntries.Select()
    End Sub

    ''' <summary>
    ''' Saves the position under the keys Load reads, then empties the list and disables all three
    ''' buttons.
    ''' </summary>
    Private Sub frmCustom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'writes the x and y of the window to be saved and remember it for later
        OptionsINI.WriteString("Window Settings", "CustomX", Me.Left)
        OptionsINI.WriteString("Window Settings", "CustomY", Me.Top)
        lstCustomEntries.Items.Clear()

        btnEdit.Enabled = False
        btnRemove.Enabled = False
        btnClearAll.Enabled = False
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        frmCustom_Add.ShowDialog()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        frmCustom_Edit.ShowDialog()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' RemoveCustomEntry runs while the item is still the selection.
        If lstCustomEntries.SelectedIndex >= 0 Then 'Only performs this next block if item index is greater than -1 (it is selected)
            RemoveCustomEntry()
            lstCustomEntries.Items.Remove(lstCustomEntries.SelectedItem)
        End If

        If lstCustomEntries.Items.Count = 0 Then
            btnClearAll.Enabled = False
        End If

        ' With two entries before a removal, this reads "Custom Assets: 1".
        lblCustomAssets.Text = "Custom Assets: " & lstCustomEntries.Items.Count()
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        If MessageBox.Show("This option will clear the entire list of custom entries. Are you sure you want to continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            ' Each pass selects index i (0, 1, 2 for three entries) before RemoveCustomEntry. Each
            ' change fires SelectedIndexChanged, so Edit and Remove are disabled again afterwards.
            For i = 0 To lstCustomEntries.Items.Count() - 1
                lstCustomEntries.SelectedIndex = i
                RemoveCustomEntry()
            Next i

            lstCustomEntries.Items.Clear()
            lblCustomAssets.Text = "Custom Assets: " & lstCustomEntries.Items.Count()
            btnClearAll.Enabled = False
            btnRemove.Enabled = False
            btnEdit.Enabled = False
        End If
    End Sub

    Private Sub lstCustomEntries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCustomEntries.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, including after the list is cleared.
        If lstCustomEntries.SelectedIndex <> -1 Then
            btnEdit.Enabled = True
            btnRemove.Enabled = True
        Else
            btnEdit.Enabled = False
            btnRemove.Enabled = False
        End If
    End Sub
End Class
