Namespace Whisper
''' <summary>
''' Adds a password to a group (pwdID 0) or opens one to read and edit. The list it was given is
''' brought up to date when the password is saved.
''' </summary>
Public Class frmPassword

    Private _grpID As Integer
    Private _pwdID As Integer
    Private _item As ListViewItem
    Private _list As ListView

    ' The main window keeps an instance as a placeholder, so this touches no database.
    Sub New(ByVal grpID As Integer, ByVal pwdID As Integer, ByVal item As ListViewItem, ByVal list As ListView)

        ' This call is required by the designer.
        InitializeComponent()

        _grpID = grpID
        _pwdID = pwdID
        _item = item
        _list = list

    End Sub

    Private Sub frmPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbxGroup.Items.AddRange(mGroups.GetGroupNames.ToArray)
        If _pwdID <> 0 Then
            ' The fields of tblPasswords: id, name, group, description, username, password, ...
            Dim password As ArrayList = mPasswords.GetPassword(_pwdID)
            txtName.Text = password(1)
            _grpID = password(2)
            txtDescription.Text = password(3)
            txtUsername.Text = password(4)
            txtPassword.Text = password(5)
            mLogFile.Log("Opened password " & _pwdID & " (" & txtName.Text & ")")
        End If
        cbxGroup.Text = mGroups.GetGroupNameFromID(_grpID)
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim generated As String = mFunctions.RandomPassword()
        If generated IsNot Nothing Then txtPassword.Text = generated
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If txtName.Text.Trim = String.Empty Then
            MessageBox.Show("Please enter a name for this password!", "Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtName.Select()
            Exit Sub
        End If

        Dim grpID As Integer = mGroups.GetGroupIDFromName(cbxGroup.Text)
        If _pwdID = 0 Then
            _pwdID = mPasswords.CreatePassword(txtName.Text, grpID, txtDescription.Text, txtUsername.Text, txtPassword.Text)
            ' A new password joins the list when it is saved into the group that the list shows
            If _list IsNot Nothing AndAlso grpID = _grpID Then
                _item = _list.Items.Add(txtName.Text)
                _item.Tag = _pwdID
                _item.SubItems.AddRange(New String() {"", "", ""})
            End If
        Else
            mPasswords.EditPassword(_pwdID, txtName.Text, grpID, txtDescription.Text, txtUsername.Text, txtPassword.Text)
        End If
        mLogFile.Log("Saved password " & _pwdID & " (" & txtName.Text & ")")

        If _item IsNot Nothing Then
            If grpID <> _grpID Then
                ' Moved to another group, so it leaves this group's list
                _item.Remove()
            Else
                ' The columns as the main window lists them: Description, Created, Last Changed
                Dim password As ArrayList = mPasswords.GetPassword(_pwdID)
                _item.Text = password(1)
                _item.SubItems(1).Text = password(3)
                _item.SubItems(2).Text = password(6)
                _item.SubItems(3).Text = password(8)
            End If
        End If
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
