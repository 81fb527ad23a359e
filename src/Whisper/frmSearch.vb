Namespace Whisper
''' <summary>
''' Finds passwords by name and description, in one group or in all. A user who may not edit gets
''' this window alone, and opens results with saving disabled.
''' </summary>
Public Class frmSearch

    Private _canEdit As Boolean

    Sub New(ByVal canEdit As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        _canEdit = canEdit

    End Sub

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbxGroup.Items.Add("All Groups")
        cbxGroup.Items.AddRange(mGroups.GetGroupNames.ToArray)
        cbxGroup.SelectedIndex = 0
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ltvResults.Items.Clear()
        ' Group 0 searches all groups
        Dim grpID As Integer = 0
        If cbxGroup.SelectedIndex > 0 Then grpID = mGroups.GetGroupIDFromName(cbxGroup.Text)
        Using results As OleDb.OleDbDataReader = mPasswords.SearchPasswords(txtName.Text, txtDescription.Text, grpID)
            If results Is Nothing Then
                MessageBox.Show("No passwords found.", "Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Each row: name, description, group id, password id
            Do While results.Read
                Dim item As ListViewItem = ltvResults.Items.Add(results.GetValue(0).ToString)
                item.SubItems.Add(results.GetValue(1).ToString)
                item.SubItems.Add(mGroups.GetGroupNameFromID(results.GetValue(2)).ToString)
                item.Tag = results.GetValue(3)
            Loop
        End Using
    End Sub

    Private Sub ltvResults_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ltvResults.DoubleClick
        If ltvResults.SelectedItems.Count = 1 Then
            Dim frmPassword As New frmPassword(0, ltvResults.SelectedItems(0).Tag, Nothing, Nothing)
            frmPassword.btnSave.Enabled = _canEdit
            frmPassword.ShowDialog()
            frmPassword.Dispose()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
End Namespace
