Namespace Whisper
''' <summary>
''' Edits one group's lists of Active Directory groups with Edit or View permission, for the group
''' ID given at construction. Load splits the text from mGroups.GetGroupPermissions into two list
''' boxes. Both pairs of add and remove buttons share two helpers. OK rebuilds the text and passes
''' it to mGroups.SetGroupPermissions, while Cancel closes without writing.
''' </summary>
Public Class frmGroupPermission

    Private _grpID As Integer

    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent runs, so set them afterwards.
    ''' </summary>
    Sub New(ByVal SelectedItems As ListView.SelectedListViewItemCollection, ByVal grpID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _grpID = grpID

    End Sub

    ' The permissions are kept one a line, as "Edit" or "View", a tab and the group name
    Private Sub frmGroupPermission_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Saved text ends with vbLf, so the last piece is empty; it splits to one empty field,
        ' matches neither test, and fields(1) is never read.
        For Each permission As String In mGroups.GetGroupPermissions(_grpID).Split(vbLf)
            Dim fields() As String = permission.Split(vbTab)
            If fields(0) = "Edit" Then lstEditPermission.Items.Add(fields(1))
            If fields(0) = "View" Then lstViewPermission.Items.Add(fields(1))
        Next
    End Sub

    Private Sub AddPermission(ByVal list As ListBox)
        Dim name As String = InputBox("Active Directory group name:", "Add Permission").Trim
        ' An empty or blank entry, which is what InputBox returns on Cancel, is ignored, and a
        ' name already in the list is not added again.
        If name <> String.Empty And Not list.Items.Contains(name) Then list.Items.Add(name)
    End Sub

    Private Sub RemovePermission(ByVal list As ListBox)
        ' SelectedIndex is -1 when nothing is selected, so the click does nothing.
        If list.SelectedIndex >= 0 Then list.Items.RemoveAt(list.SelectedIndex)
    End Sub

    Private Sub btnAddEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEdit.Click
        AddPermission(lstEditPermission)
    End Sub

    Private Sub btnRemoveEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveEdit.Click
        RemovePermission(lstEditPermission)
    End Sub

    Private Sub btnAddView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddView.Click
        AddPermission(lstViewPermission)
    End Sub

    Private Sub btnRemoveView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveView.Click
        RemovePermission(lstViewPermission)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' For Edit {A} and View {B}, this builds "Edit", tab, "A", newline, "View", tab, "B",
        ' newline, which is the format Load reads back.
        Dim permissions As String = String.Empty
        For Each name As String In lstEditPermission.Items
            permissions &= "Edit" & vbTab & name & vbLf
        Next
        For Each name As String In lstViewPermission.Items
            permissions &= "View" & vbTab & name & vbLf
        Next
        mGroups.SetGroupPermissions(_grpID, permissions)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Additions and removals made in the lists are discarded.
        Me.Close()
    End Sub
End Class
End Namespace
