Namespace Whisper
''' <summary>
''' Adds a group (grpID 0) to the main window's group list, or renames the group of the list item.
''' </summary>
Public Class frmGroup

    Private _grpID As Integer
    Private _item As ListViewItem

    Sub New(ByVal grpID As Integer, ByVal item As ListViewItem)

        ' This call is required by the designer.
        InitializeComponent()

        _grpID = grpID
        _item = item
        If item IsNot Nothing Then txtName.Text = item.Text

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim name As String = txtName.Text.Trim
        If name = String.Empty Then
            MessageBox.Show("Please enter a name for this group!", "Group", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf Not mGroups.UniqueGroup(name) Then
            MessageBox.Show("A group called '" & name & "' already exists!", "Group", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf _grpID = 0 Then
            frmMain.ltvGroups.Items.Add(name).Tag = mGroups.CreateGroup(name)
            Me.Close()
        Else
            mGroups.EditGroup(_grpID, name)
            _item.Text = name
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
