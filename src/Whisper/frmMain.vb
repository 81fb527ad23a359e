Namespace Whisper
''' <summary>
''' This is the main window. Groups are listed on the left and the passwords of the selected group
''' on the right. Each list item keeps its database id in its Tag property, and the password list is
''' rebuilt whenever the group selection changes.
''' </summary>
Public Class frmMain

    '---------------------------------------------------------------------------------------------------------------
    '                                           MODULE VARIABLES
    '---------------------------------------------------------------------------------------------------------------

    ' This will be set to hold the last selected group's ID. This will be used after the user asks to create a new 
    ' password to set the default value of the Group drop down box. Confusing as that may be
    Private _LastSelectedGroup As Integer

    ''' <summary>
    ''' This placeholder instance exists only so that NewPassword can read _NewPassword.Visible
    ''' before any new password form has been shown. The condition there uses And, which evaluates
    ''' both sides, so this field must never be Nothing.
    ''' </summary>
    Private _NewPassword As New frmPassword(0, 0, Nothing, Nothing)

    '---------------------------------------------------------------------------------------------------------------
    '                                           MODULE METHODS
    '---------------------------------------------------------------------------------------------------------------

    ' This loads the group names and ids into the groups list view
    Private Sub LoadGroups()

        ' Define our new variables
        Dim names As ArrayList
        Dim ids As ArrayList

        ' Retrieve the lists of group names and ids from the relevant class module
        names = mGroups.GetGroupNames()
        ids = mGroups.GetGroupIDs()

        ' Create a for loop to populate the list box. This will add each item within the arrays in turn
        ' It does this by looping through each item within the first list box using the count variable
        Dim objListViewItem As ListViewItem

        ' The names and ids lists are parallel, so the item at each index pairs with the id at the
        ' same index. Items are appended, not replaced, and the only caller shown is the form
        ' Load. The list view sorts by name, but each id stays with its item because it is stored
        ' in the Tag.
        For count = 0 To names.Count - 1
            objListViewItem = ltvGroups.Items.Add(names(count))
            objListViewItem.Tag = ids(count)
        Next

    End Sub

    ' This subprocedure will read the password list, fill the password list box.
    Private Sub LoadPasswords(ByVal grpID As Integer)

        ' Clear the list view box
        ltvPasswords.Items.Clear()

        ' Pull the unextracted array from the relevant class file
        Dim passdata As ArrayList = mPasswords.GetPasswords(grpID)

        ' If the array has no content, don't bother trying to populate it
        If Not IsNothing(passdata) Then

            ' Create variables for the input array and for an individual record
            Dim tempitem As String
            Dim objListViewItem As ListViewItem

            ' Set up a new list view item
            For Each tempitem In passdata

                ' Add each item and populate the tag property as this isn't normally visible, and it will hold the
                ' record's id from the database
                objListViewItem = ltvPasswords.Items.Add(tempitem.Split(vbTab)(1))
                ' Each record is one tab-separated string. Field 0 is the id, 1 the name, 3 the
                ' description, 6 the created date and 8 the last-changed date, so a record needs
                ' at least nine fields or the indexing throws. For "7<tab>Mail<tab>...", the tag
                ' becomes the string "7" and the item text "Mail".
                objListViewItem.Tag = tempitem.Split(vbTab)(0)

                ' Add the description, created and last changed columns
                With objListViewItem.SubItems
                    ' Subitems are added in column order: Description, Created, Last Changed.
                    ' Swapping these lines or the columns in the designer puts values under the
                    ' wrong headers.
                    .Add(tempitem.Split(vbTab)(3))
                    .Add(tempitem.Split(vbTab)(6))
                    .Add(tempitem.Split(vbTab)(8))
                End With

            Next

        End If

    End Sub

    ' This subprocedure launches the form that moves the selected passwords to another group
    Private Sub ChangeGroup()

        ' The live SelectedItems collection is handed to the dialog together with the id of the
        ' last selected group.
        If ltvPasswords.SelectedItems.Count > 0 Then

            ' Create a new instance of the form class and pass data as per the decalration for the subprocedure variables
            Dim frmChangeGroup As New frmGroupChange(ltvPasswords.SelectedItems, _LastSelectedGroup)

            ' And finally launch the form
            frmChangeGroup.ShowDialog()
            frmChangeGroup.Dispose()

        End If

    End Sub

    ' This subprocedure will launch the password editor/viewer
    Private Sub OpenPassword()

        ' Only execute the below code block if only one password has been selected
        If ltvPasswords.SelectedItems.Count = 1 Then

            ' Create a new instance of the form and pass all the needed parameters to it
            Dim frmPassword As New frmPassword(_LastSelectedGroup, ltvPasswords.SelectedItems(0).Tag, ltvPasswords.SelectedItems(0), ltvPasswords)

            ' Display the form as a modal dialog
            frmPassword.ShowDialog()
            frmPassword.Dispose()

        End If

    End Sub

    ' This subprocedure will launch the group remove subprogram
    Private Sub RemoveGroup()

        ' Only execute this piece of code if only one group in the list box is selected
        If ltvGroups.SelectedItems.Count = 1 Then

            ' If the group doesn't contain anything then remove it from the database and list box
            If Not mGroups.GroupContains(ltvGroups.SelectedItems(0).Tag) Then

                ' Pass the number stored in the tag property of the item to the database to flag the group for deletion
                mGroups.DeleteGroup(ltvGroups.SelectedItems(0).Tag)

                ' Then remove it from the group lsit box
                ltvGroups.SelectedItems(0).Remove()

                ' Or if it does contain stuff
            ElseIf mGroups.GroupContains(ltvGroups.SelectedItems(0).Tag) Then

                ' Inform the user
                MessageBox.Show("This group contains passwords, please either delete all passwords or reallocate them to another group before deleting.", "Cannot delete group", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End If

    End Sub

    ' This subprocedure will create a new password in the selected group, or bring the open new password form to the
    ' front
    Private Sub NewPassword()

        ' If there is a selected group and the new password form isn't open then
        If ltvGroups.SelectedItems.Count = 1 And Not _NewPassword.Visible Then

            ' If there are any selected passwords, then unselect them
            For Each item As ListViewItem In ltvPasswords.SelectedItems
                item.Selected = False
            Next

            ' Create a new instance and load the new password form
            _NewPassword = New frmPassword(ltvGroups.SelectedItems(0).Tag, 0, Nothing, ltvPasswords)
            ' ShowDialog is modal, so the main form takes no input until this form closes.
            _NewPassword.ShowDialog()
            _NewPassword.Dispose()

            ' If the new password form is already open
        ElseIf _NewPassword.Visible Then
            _NewPassword.Focus()

            ' Otherwise if there isn't a selected group yet
        Else
            ' This is reached when no single group is selected and no new password form is
            ' visible.
            MessageBox.Show("Please select a group first!", "New Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ' This will be called from the groups list view mouse_up subprocuedure and will launch a rename for that particular
    ' group
    Private Sub RenameGroup()

        ' Make sure only one group is selected as if it hasn't been, we can't determine which group is being renamed
        If ltvGroups.SelectedItems.Count = 1 Then
            ' Load the rename / add form
            Dim frmLoadgroup As New frmGroup(ltvGroups.SelectedItems(0).Tag, ltvGroups.SelectedItems(0))
            frmLoadgroup.ShowDialog()
            frmLoadgroup.Dispose()
        End If

    End Sub

    '---------------------------------------------------------------------------------------------------------------
    '                                          MODULE EVENT HANDLERS
    '---------------------------------------------------------------------------------------------------------------

    ' If this form is closed by the user terminate the program
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub

    ' When this form is loaded perform the following
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadGroups()
    End Sub

    ' If the listviewgroups box is double clicked, check if the user selected onto an item group and if so, call the
    ' rename group subroutine
    Private Sub ltvGroups_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ltvGroups.MouseDoubleClick
        ' RenameGroup checks for a single selection itself, so a double click on empty space opens
        ' nothing.
        RenameGroup()
    End Sub

    ' If the listviewgroups box receives a mouse up event then do the following:
    Private Sub ltvGroups_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ltvGroups.MouseUp

        ' If the event was a right click do the following:
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' If there isn't a selected item, set context menu to enable adding of a new group, disable everything else
            If ltvGroups.SelectedItems.Count = 0 Then

                ' Disable all the relevant options
                Me.cmsGroups.Items(0).Visible = False   ' Rename
                ' These indexes follow the order of the AddRange for cmsGroups in the designer:
                ' Rename, Permissions, Delete, separator, Move All Passwords, separator, Add
                ' Group. Reordering or inserting menu items there changes which item each index
                ' shows or hides.
                Me.cmsGroups.Items(1).Visible = False   ' Permission
                Me.cmsGroups.Items(2).Visible = False   ' Remove
                Me.cmsGroups.Items(3).Visible = False   ' Seperator
                Me.cmsGroups.Items(4).Visible = False   ' Reallocate
                Me.cmsGroups.Items(5).Visible = False   ' Seperator
                Me.cmsGroups.Items(6).Visible = True   ' Add

                ' If there is a selected item then
            ElseIf ltvGroups.SelectedItems.Count = 1 Then

                ' Enable all of the relevant options
                Me.cmsGroups.Items(0).Visible = True   ' Rename
                ' With a group selected, Add Group is hidden from this menu, and adding is left to
                ' the toolbar button.
                Me.cmsGroups.Items(1).Visible = True   ' Permission
                Me.cmsGroups.Items(2).Visible = True   ' Remove
                Me.cmsGroups.Items(3).Visible = True   ' Seperator
                Me.cmsGroups.Items(4).Visible = True   ' Reallocate
                Me.cmsGroups.Items(5).Visible = False   ' Seperator
                Me.cmsGroups.Items(6).Visible = False   ' Add

            End If
        End If

    End Sub

    ' If the user selects a new group, load its passwords into the password list
    Private Sub ltvGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ltvGroups.SelectedIndexChanged

        ' If there is only one item selected then:
        If ltvGroups.SelectedItems.Count = 1 Then

            ' Assign the tag variable (i.e. groupid) to the LastSeletcedGroup variable
            _LastSelectedGroup = ltvGroups.SelectedItems(0).Tag

            ' Then populate the password list with their details
            LoadPasswords(ltvGroups.SelectedItems(0).Tag)

            ' Change the form title description
            Me.Text = "Whisper - Viewing Group [" & ltvGroups.SelectedItems(0).Text & "]"

            ' Or if a new group hasn't been selected for whatever reason, empty the password list box
        Else

            ' Clear the list view box
            ltvPasswords.Items.Clear()

            ' Change the form title description
            Me.Text = "Whisper"

        End If

    End Sub

    ' If user double clicks on a password, show the editor
    Private Sub ltvPasswords_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ltvPasswords.DoubleClick
        ' OpenPassword acts only when exactly one password is selected. A double click with
        ' several selected does nothing.
        OpenPassword()
    End Sub

    ' Read the user selection and check if they wish to add a new password
    Private Sub btnAddPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPassword.Click
        NewPassword()
    End Sub

    ' Check if a password has been selected, if it has then ask the user if they wish to delete them
    Private Sub btnDeletePasswords_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeletePasswords.Click

        ' If there are any selected passwords then:
        If ltvPasswords.SelectedItems.Count > 0 Then

            ' If the user has selected Yes:
            If MessageBox.Show("Are you sure you wish to delete " & ltvPasswords.SelectedItems.Count & " passwords.", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' Enumerate through each of the passwords
                For Each password As ListViewItem In ltvPasswords.SelectedItems

                    ' Update the delete flag against the password
                    mPasswords.DeletePassword(password.Tag, -1)

                    ' Remove the item from the view
                    password.Remove()

                Next

            End If

        End If

    End Sub

    ' Unselects any selected groups and brings up the Group form to create a new group
    Private Sub NewGroup()

        ' If there are any selected groups, then unselect them
        For Each item As ListViewItem In ltvGroups.SelectedItems
            ' Deselecting raises ltvGroups.SelectedIndexChanged. That handler clears the password
            ' list and resets the title to "Whisper" before the new group dialog opens.
            item.Selected = False
        Next

        ' Then create a new instance of the new group form
        Dim frmAddGroup As New frmGroup(0, Nothing)
        ' The 0 and Nothing take the place of the group id and list item that a rename passes.
        frmAddGroup.ShowDialog()
        frmAddGroup.Dispose()

    End Sub

    ' Loads the New Group dialog and adds a new group 
    Private Sub btnAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddGroup.Click
        NewGroup()
    End Sub

    ' Check if a user has selected any passwords and if they have then perform the following:
    Private Sub btnChangeGroups_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeGroups.Click
        ChangeGroup()
    End Sub

    ' Check if the user wishes to delete the group and if so then do the following:
    Private Sub btnDeleteGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteGroup.Click
        ' The group is deleted only when GroupContains reports it empty. Otherwise an error is
        ' shown and nothing changes.
        RemoveGroup()
    End Sub

    ' Renames the selected group, or warns the user if no group is selected
    Private Sub btnRenameGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' If there is only one group selected
        If ltvGroups.SelectedItems.Count = 1 Then

            ' Load the rename / add form
            Dim frmLoadgroup As New frmGroup(ltvGroups.SelectedItems(0).Tag, ltvGroups.SelectedItems(0))
            frmLoadgroup.ShowDialog()

            ' If there isn't any then warn the user
        Else

            ' Warn the user
            MessageBox.Show("Please select a group for renaming.", "Cannot delete group", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub

    ' Launches the search form
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' Initialise the search form
        Dim frmSearch As New frmSearch(True)

        ' Display it to the user
        frmSearch.Show()

    End Sub

    ' Show the password import dialog
    Private Sub ImportPasswordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportPasswordsToolStripMenuItem.Click
        frmImport.ShowDialog()
    End Sub

    ' Show the change group dialog
    Private Sub MoveAllPasswordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveAllPasswordsToolStripMenuItem.Click

        ' Enumerate through each of the passwords in the list and select it
        For Each item As ListViewItem In ltvPasswords.Items
            ' Every password in the current group is selected, so ChangeGroup moves them all. When
            ' the group is empty nothing is selected and no form opens. The selection is left in
            ' place afterwards.
            item.Selected = True
        Next

        ' Display the form to move all the passwords
        ChangeGroup()

    End Sub

    ' Remove the selected group
    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        RemoveGroup()
    End Sub

    ' Display the selected password in edit form
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        OpenPassword()
    End Sub

    ' Add a new group
    Private Sub AddGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGroupToolStripMenuItem.Click
        NewGroup()
    End Sub

    ' Rename a group
    Private Sub RenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        RenameGroup()
    End Sub

    ' Show the permissions of the selected group
    Private Sub PermissionsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PermissionsToolStripMenuItem1.Click
        If ltvGroups.SelectedItems.Count = 1 Then
            Dim frmPermissions As New frmGroupPermission(ltvGroups.SelectedItems, ltvGroups.SelectedItems(0).Tag)
            frmPermissions.ShowDialog()
            frmPermissions.Dispose()
        End If
    End Sub

    ' Close the program, as closing this window does
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
End Namespace
