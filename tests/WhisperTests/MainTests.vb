''' <summary>
''' The main window's own jobs: listing, deleting groups and passwords, importing, permissions.
''' </summary>
Public Class MainTests

    ''' <summary>
    ''' As in FormsTests, each test gets a new database holding the groups Mail and Work, made in
    ''' that order.
    ''' </summary>
    Private ReadOnly _folder As String = ProgramFolder()
    Private ReadOnly _database As String = NewDatabase()
    Private ReadOnly _mail As Integer = mGroups.CreateGroup("Mail")
    Private ReadOnly _work As Integer = mGroups.CreateGroup("Work")

    <Fact>
    Public Sub ListsTheGroupsAndTheSelectedGroupsPasswords()
        ' CreatePassword returns the new password's id.
        Dim bank As Integer = mPasswords.CreatePassword("Bank", _mail, "Savings", "bob", "pw1")
        mPasswords.CreatePassword("Forum", _work, "", "", "")
        Dim main As frmMain = OpenMain()
        Assert.Equal({"Mail", "Work"}, main.ltvGroups.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' A group item's Tag is its Integer id.
        Assert.Equal(_work, main.ltvGroups.Items(1).Tag)

        SelectGroup(main, "Mail")
        ' The window title names the selected group.
        Assert.Equal("Whisper - Viewing Group [Mail]", main.Text)
        Dim item As ListViewItem = main.ltvPasswords.Items.Cast(Of ListViewItem).Single
        Dim stored As ArrayList = mPasswords.GetPassword(bank)
        ' A password item's Tag is the id as text, unlike a group item's Integer.
        Assert.Equal(bank.ToString, item.Tag)
        ' Columns: name, description, then fields 6 and 8 of the stored password.
        Assert.Equal({"Bank", "Savings", stored(6).ToString, stored(8).ToString}, item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
    End Sub

    <Fact>
    Public Sub DeletesAnEmptyGroupAndKeepsOneHoldingPasswords()
        mPasswords.CreatePassword("Bank", _mail, "", "", "")
        Dim main As frmMain = OpenMain()
        SelectGroup(main, "Mail")
        ' Mail holds a password, so deleting it gives one "Cannot delete group" box and keeps the
        ' group.
        Assert.Equal({"Cannot delete group"}, Answering(Sub() main.btnDeleteGroup.PerformClick()))
        SelectGroup(main, "Work")
        ' Work is empty, so it goes from both the list and the database.
        main.btnDeleteGroup.PerformClick()
        Assert.Equal({"Mail"}, main.ltvGroups.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal({"Mail"}, mGroups.GetGroupNames.Cast(Of String))
    End Sub

    <Fact>
    Public Sub DeletesTheSelectedPasswords()
        mPasswords.CreatePassword("One", _mail, "", "", "")
        mPasswords.CreatePassword("Two", _mail, "", "", "")
        mPasswords.CreatePassword("Three", _mail, "", "", "")
        Dim main As frmMain = OpenMain()
        SelectGroup(main, "Mail")
        For Each item As ListViewItem In main.ltvPasswords.Items
            ' Selects One and Three, leaving Two unselected.
            item.Selected = item.Text <> "Two"
        Next
        ' One "Delete" message box, then only the selected passwords go.
        Assert.Equal({"Delete"}, Answering(Sub() main.btnDeletePasswords.PerformClick()))
        Assert.Equal({"Two"}, main.ltvPasswords.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Single(mPasswords.GetPasswords(_mail))
    End Sub

    <Fact>
    Public Sub ImportsEachKindOfCsvLine()
        Dim csv As String = Path.Combine(Path.GetDirectoryName(_database), "import.csv")
        ' Lines with one to four fields, a quoted line, one with an empty name and an empty line.
        File.WriteAllLines(csv, {"Only", "Two,Second", "Three,Third,carol", """Four"",""Fourth"",""dave"",""pw4""", ",nameless,x,y", ""})
        ' A fresh import window, since the My.Forms default may be left from another test.
        My.MyProject.Forms.frmImport = Nothing
        Dim form As frmImport = My.MyProject.Forms.frmImport
        form.Show()
        form.txtFilename.Text = csv
        form.cbxGroup.Text = "Work"
        form.btnImport.PerformClick()

        ' The empty-name line and the empty line are the two failures.
        Assert.EndsWith("Imported 4 passwords and 2 failed.", form.txtLog.Text)
        Assert.Contains("No name specified for ',nameless,x,y', not imported.", form.txtLog.Text)
        ' Each entry is a tab-joined row; skipping the id, the next five fields are name, group,
        ' description, username and password.
        Dim imported As String() = CType(mPasswords.GetPasswords(_work), ArrayList).Cast(Of String).Select(Function(p) String.Join("/", p.Split(vbTab).Skip(1).Take(5))).ToArray
        ' A missing description becomes empty but a missing username and password become NONE, and
        ' the quotes of the fourth line are removed.
        Assert.Equal({"Only/" & _work & "//NONE/NONE", "Two/" & _work & "/Second/NONE/NONE", "Three/" & _work & "/Third/carol/NONE", "Four/" & _work & "/Fourth/dave/pw4"}, imported)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub SavesTheGroupPermissionsAndShowsThemAgain()
        Dim main As frmMain = OpenMain()
        SelectGroup(main, "Mail")
        ' The dialog is given the selected group items and the Mail id.
        Dim form As New frmGroupPermission(main.ltvGroups.SelectedItems, _mail)
        form.Show()
        ' The string given to Answering is what gets added: "Admins" appears in the edit list
        ' below.
        Answering(Sub() form.btnAddEdit.PerformClick(), "Admins")
        Answering(Sub() form.btnAddView.PerformClick(), "Staff")
        Answering(Sub() form.btnAddView.PerformClick(), "Guests")
        ' Guests is taken off the view list before OK saves.
        form.lstViewPermission.SelectedItem = "Guests"
        form.btnRemoveView.PerformClick()
        form.btnOK.PerformClick()

        ' Cancel keeps what was saved
        form = New frmGroupPermission(main.ltvGroups.SelectedItems, _mail)
        form.Show()
        ' Everyone is added, then Cancel closes without saving it.
        Answering(Sub() form.btnAddEdit.PerformClick(), "Everyone")
        form.btnCancel.PerformClick()

        Dim edit As String() = Nothing, view As String() = Nothing, shown As frmGroupPermission = Nothing
        ' The menu item opens the dialog for the selected group, Mail, showing what was saved.
        Answering(Sub() main.PermissionsToolStripMenuItem1.PerformClick(), handler:=Sub(dialog)
                                                                                      shown = dialog
                                                                                      edit = shown.lstEditPermission.Items.Cast(Of String).ToArray
                                                                                      view = shown.lstViewPermission.Items.Cast(Of String).ToArray
                                                                                      shown.btnCancel.PerformClick()
                                                                                  End Sub)
        Assert.Equal({"Admins"}, edit)
        Assert.Equal({"Staff"}, view)
        ' The dialog opened from the menu is disposed after closing.
        Assert.True(shown.IsDisposed)
        ' Work's permissions stay empty, so the saves touched Mail alone.
        Assert.Equal("", mGroups.GetGroupPermissions(_work))
    End Sub

End Class
