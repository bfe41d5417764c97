''' <summary>
''' Lets the user split detected items between a current list and an ignored list. On load it
''' restores the saved window position, fills the ignored list from IgnoreFile and adds each entry
''' of frmMain.b_lstDetected that is not already ignored to the current list. The buttons move
''' checked entries from one list to the other, or check and uncheck every entry, and each move
''' refreshes both count labels. On closing it saves the window position and calls IgnoreListSave
''' and IgnoreListUpdate while both lists still hold their entries, then empties them.
''' </summary>
Public Class frmIgnore

    Private Sub frmIgnore_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.AppIcon

        IgnoreX = OptionsINI.GetString("Window Settings", "IgnoreX", "")
        IgnoreY = OptionsINI.GetString("Window Settings", "IgnoreY", "")

        ' The saved position is applied only when both coordinates were read, so a missing key
        ' leaves the form at its default location.
        If IgnoreX <> Nothing And IgnoreY <> Nothing Then

            Me.Left = IgnoreX
            Me.Top = IgnoreY

        End If

        Dim strIgnoredApp As String

        For Each strIgnoredApp In IgnoreFile

            lstIgnored.Items.Add(strIgnoredApp)

        Next

        Dim x As Integer

        For x = 0 To frmMain.b_lstDetected.Items.Count - 1

            ' Contains compares the items themselves, so an entry from the ignored file never
            ' appears in both lists at once.
            If Not lstIgnored.Items.Contains(frmMain.b_lstDetected.Items(x)) Then

                lstCurrent.Items.Add(frmMain.b_lstDetected.Items(x))

            End If

        Next

        lblCurrentAssets.Text = "Current Assets: " & lstCurrent.Items.Count
        lblIgnoredAssets.Text = "Ignored Assets: " & lstIgnored.Items.Count

        lstCurrent.Select()

    End Sub

    Private Sub frmIgnore_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        OptionsINI.WriteString("Window Settings", "IgnoreX", Me.Left)
        OptionsINI.WriteString("Window Settings", "IgnoreY", Me.Top)

        IgnoreListSave()
        IgnoreListUpdate()

        lstCurrent.Items.Clear()
        lstIgnored.Items.Clear()

    End Sub

    Private Sub btnAddIgnore_Click(sender As Object, e As EventArgs) Handles btnAddIgnore.Click

        Dim x As Integer

        ' Walking backwards keeps the unvisited indexes valid after a removal. With three entries
        ' and indexes 1 and 2 checked, index 2 goes first, then index 1. Walking forwards would
        ' skip the entry that slides into a removed slot.
        For x = lstCurrent.Items.Count - 1 To 0 Step -1

            If lstCurrent.GetItemChecked(x) Then

                lstIgnored.Items.Add(lstCurrent.Items(x))
                lstCurrent.Items.Remove(lstCurrent.Items(x))

            End If

        Next

        lblCurrentAssets.Text = "Current Assets: " & lstCurrent.Items.Count
        lblIgnoredAssets.Text = "Ignored Assets: " & lstIgnored.Items.Count

        lstCurrent.Select()

    End Sub

    Private Sub btnRemoveIgnore_Click(sender As Object, e As EventArgs) Handles btnRemoveIgnore.Click

        Dim x As Integer

        ' Runs backwards for the same reason as the add button.
        For x = lstIgnored.Items.Count - 1 To 0 Step -1

            If lstIgnored.GetItemChecked(x) Then

                lstCurrent.Items.Add(lstIgnored.Items(x))
                lstIgnored.Items.Remove(lstIgnored.Items(x))

            End If

        Next

        lblCurrentAssets.Text = "Current Assets: " & lstCurrent.Items.Count
        lblIgnoredAssets.Text = "Ignored Assets: " & lstIgnored.Items.Count

        lstIgnored.Select()

    End Sub

    Private Sub btnCurrentSelectAll_Click(sender As Object, e As EventArgs) Handles btnCurrentSelectAll.Click

        Dim x As Integer

        ' A forward loop is fine here because nothing is removed.
        For x = 0 To lstCurrent.Items.Count - 1

            lstCurrent.SetItemChecked(x, True)

        Next

        lstCurrent.Select()

    End Sub

    Private Sub btnCurrentSelectNone_Click(sender As Object, e As EventArgs) Handles btnCurrentSelectNone.Click

        Dim x As Integer

        For x = 0 To lstCurrent.Items.Count - 1

            lstCurrent.SetItemChecked(x, False)

        Next

        lstCurrent.Select()

    End Sub

    Private Sub btnIgnoredSelectAll_Click(sender As Object, e As EventArgs) Handles btnIgnoredSelectAll.Click

        Dim x As Integer

        For x = 0 To lstIgnored.Items.Count - 1

            lstIgnored.SetItemChecked(x, True)

        Next

        lstIgnored.Select()

    End Sub

    Private Sub btnIgnoredSelectNone_Click(sender As Object, e As EventArgs) Handles btnIgnoredSelectNone.Click

        Dim x As Integer

        For x = 0 To lstIgnored.Items.Count - 1

            lstIgnored.SetItemChecked(x, False)

        Next

        lstIgnored.Select()

    End Sub

End Class
