Namespace Whisper
''' <summary>
''' Moves the selected passwords to another group; the moved passwords leave the list.
''' </summary>
Public Class frmGroupChange

    Private _passwords As ListView.SelectedListViewItemCollection
    Private _grpID As Integer

    Sub New(ByVal passwords As ListView.SelectedListViewItemCollection, ByVal grpID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        _passwords = passwords
        _grpID = grpID

    End Sub

    Private Sub frmGroupChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim current As String = mGroups.GetGroupNameFromID(_grpID)
        For Each name As String In mGroups.GetGroupNames
            If name <> current Then cbxGroup.Items.Add(name)
        Next
    End Sub

    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click
        If cbxGroup.Text = String.Empty Then Exit Sub
        Dim newGrpID As Integer = mGroups.GetGroupIDFromName(cbxGroup.Text)
        ' A copy, since removing an item changes the selection
        For Each password As ListViewItem In _passwords.Cast(Of ListViewItem).ToArray
            mPasswords.DeletePassword(password.Tag, newGrpID)
            password.Remove()
        Next
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
