Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' The main window's dialogs: a password, a group, moving passwords and searching.
''' </summary>
Public Class FormsTests

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so each test starts with a new
    ''' database holding only the groups Mail and Work.
    ''' </summary>
    Private ReadOnly _folder As String = ProgramFolder()
    ''' <summary>
    ''' Field initializers run in order, so the database exists before CreateGroup adds the two
    ''' groups to it.
    ''' </summary>
    Private ReadOnly _database As String = NewDatabase()
    Private ReadOnly _mail As Integer = mGroups.CreateGroup("Mail")
    Private ReadOnly _work As Integer = mGroups.CreateGroup("Work")

    Private Shared Function Items(ByVal list As ListView) As List(Of ListViewItem)
        ' A list copy, so LINQ calls such as Single work on the items.
        Return list.Items.Cast(Of ListViewItem).ToList
    End Function

    <Fact>
    Public Sub AddPasswordNeedsANameThenJoinsTheListAndTheDatabase()
        Dim main As frmMain = OpenMain()
        ' The list shows Mail, the group the new form is given, so the saved password is added to
        ' it.
        SelectGroup(main, "Mail")
        Dim form As New frmPassword(_mail, 0, Nothing, main.ltvPasswords)
        form.Show()
        ' With no password id, Load fills the group box from the group id passed in.
        Assert.Equal("Mail", form.cbxGroup.Text)
        ' A blank name gives one "Password" box, and nothing reaches the database.
        Assert.Equal({"Password"}, Answering(Sub() form.btnSave.PerformClick()))
        Assert.Empty(mPasswords.GetPasswords(_mail))

        form.txtName.Text = "Webmail"
        form.txtDescription.Text = "Inbox"
        form.txtUsername.Text = "bob"
        form.txtPassword.Text = "pw1"
        form.btnSave.PerformClick()

        ' Single holds because the Mail list was empty before the save.
        Dim item As ListViewItem = Items(main.ltvPasswords).Single
        Assert.Equal("Webmail", item.Text)
        Dim stored As ArrayList = mPasswords.GetPassword(item.Tag)
        ' Fields 1 to 5 are name, group, description, username and password; the group id comes
        ' back as its text.
        Assert.Equal({"Webmail", _mail.ToString, "Inbox", "bob", "pw1"}, stored.GetRange(1, 5).Cast(Of Object).Select(Function(v) v.ToString))
        ' The item was added with three blank subitems; after the save they hold the description
        ' and fields 6 and 8 read back from the database.
        Assert.Equal({"Inbox", stored(6).ToString, stored(8).ToString}, item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))
        ' The log file is named month-year, with no leading zero on the month since Now.Month is
        ' an Integer.
        Dim log As String = Path.Combine(_folder, "logs", Now.Month & "-" & Now.Year & ".txt")
        ' The log holds the message with its spaces written as "+".
        Assert.Contains("Saved+password+" & item.Tag.ToString, File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub EditPasswordUpdatesItsItemAndAMoveTakesItOffTheList()
        mPasswords.CreatePassword("Bank", _mail, "Savings", "bob", "pw1")
        Dim main As frmMain = OpenMain()
        SelectGroup(main, "Mail")
        Dim item As ListViewItem = Items(main.ltvPasswords).Single

        ' Passing the item and the list opens the stored password for editing and lets the save
        ' refresh that item.
        Dim form As New frmPassword(_mail, item.Tag, item, main.ltvPasswords)
        form.Show()
        Assert.Equal({"Bank", "Savings", "bob", "pw1"}, {form.txtName.Text, form.txtDescription.Text, form.txtUsername.Text, form.txtPassword.Text})
        form.txtName.Text = "Bank account"
        form.txtDescription.Text = "Current"
        form.btnSave.PerformClick()
        ' The item is updated from what the database holds after the edit.
        Assert.Equal("Bank account", item.Text)
        Assert.Equal("Current", item.SubItems(1).Text)
        Assert.Equal("Bank account", mPasswords.GetPassword(item.Tag)(1))

        ' A new form, since saving closed the first.
        form = New frmPassword(_mail, item.Tag, item, main.ltvPasswords)
        form.Show()
        ' Work differs from the group the form was given, so the save takes the item off the Mail
        ' list.
        form.cbxGroup.Text = "Work"
        form.btnSave.PerformClick()
        Assert.Empty(Items(main.ltvPasswords))
        Assert.Single(mPasswords.GetPasswords(_work))
    End Sub

    <Fact>
    Public Sub GenerateFillsAPasswordFromTheDictionary()
        ' No list and no item: only the generator is used.
        Dim form As New frmPassword(_mail, 0, Nothing, Nothing)
        form.Show()
        form.btnGenerate.PerformClick()
        ' A lowercase word, one of the symbols &!#$*@, then one digit; the text is shown if the
        ' check fails.
        Dim generated As Match = Regex.Match(form.txtPassword.Text, "^([a-z]+)[&!#$*@][0-9]$")
        Assert.True(generated.Success, form.txtPassword.Text)
        ' The word must be a whole line of dictionary.txt, split on CRLF.
        Assert.Contains(generated.Groups(1).Value, File.ReadAllText(Path.Combine(_folder, "dictionary.txt")).Split({vbCrLf}, StringSplitOptions.None))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub AddAndRenameAGroup()
        Dim main As frmMain = OpenMain()
        ' Group id 0 makes the form add a new group.
        Dim form As New frmGroup(0, Nothing)
        form.Show()
        form.txtName.Text = "Servers"
        form.btnSave.PerformClick()
        Dim item As ListViewItem = Items(main.ltvGroups).Single(Function(i) i.Text = "Servers")
        ' The new list item carries the id that CreateGroup gave.
        Assert.Equal(mGroups.GetGroupIDFromName("Servers"), item.Tag)

        ' The item's id and the item itself make the form rename; the constructor copies the
        ' item's text into the name box.
        form = New frmGroup(item.Tag, item)
        form.Show()
        Assert.Equal("Servers", form.txtName.Text)
        form.txtName.Text = "Hosts"
        form.btnSave.PerformClick()
        Assert.Equal("Hosts", item.Text)
        Assert.Equal("Hosts", mGroups.GetGroupNameFromID(item.Tag))
    End Sub

    <Fact>
    Public Sub AGroupNeedsANewName()
        Dim main As frmMain = OpenMain()
        Dim form As New frmGroup(0, Nothing)
        form.Show()
        ' An empty name and a name that already exists each give one "Group" box.
        For Each name As String In {"", "Mail"}
            form.txtName.Text = name
            Assert.Equal({"Group"}, Answering(Sub() form.btnSave.PerformClick()))
        Next
        ' Still only Mail and Work, in the list and in the database.
        Assert.Equal(2, main.ltvGroups.Items.Count)
        Assert.Equal(2, mGroups.GetGroupNames.Count)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub MoveAllPasswordsMovesThemToTheChosenGroup()
        mPasswords.CreatePassword("One", _mail, "", "", "")
        mPasswords.CreatePassword("Two", _mail, "", "", "")
        Dim main As frmMain = OpenMain()
        SelectGroup(main, "Mail")
        Dim offered As String() = Nothing
        ' The handler gets the frmGroupChange that the menu item opens; the current group is left
        ' out of its choices.
        Answering(Sub() main.MoveAllPasswordsToolStripMenuItem.PerformClick(), handler:=Sub(dialog)
                                                                                           Dim change As frmGroupChange = dialog
                                                                                           offered = change.cbxGroup.Items.Cast(Of String).ToArray
                                                                                           change.cbxGroup.Text = "Work"
                                                                                           change.btnMove.PerformClick()
                                                                                       End Sub)
        ' Only Work is offered, since Mail is the group being shown.
        Assert.Equal({"Work"}, offered)
        Assert.Empty(Items(main.ltvPasswords))
        Assert.Empty(mPasswords.GetPasswords(_mail))
        ' Both passwords now belong to Work, and none are left in Mail or on its list.
        Assert.Equal(2, mPasswords.GetPasswords(_work).Count)
    End Sub

    <Fact>
    Public Sub SearchFindsByNameAndDescriptionInOneGroupOrAll()
        ' "Bank" names two passwords in different groups, and "Savings" starts two descriptions in
        ' different groups.
        mPasswords.CreatePassword("Bank", _mail, "Savings account", "", "")
        mPasswords.CreatePassword("Bank card", _work, "Credit", "", "")
        mPasswords.CreatePassword("Forum", _work, "Savings forum", "", "")
        Dim form As New frmSearch(True)
        form.Show()
        Dim search = Function(name As String, description As String, group As String)
                         form.txtName.Text = name
                         form.txtDescription.Text = description
                         form.cbxGroup.Text = group
                         form.btnSearch.PerformClick()
                         ' Sorted, so the order the database returns rows in does not matter.
                         Return Items(form.ltvResults).Select(Function(i) i.Text & "/" & i.SubItems(1).Text & "/" & i.SubItems(2).Text).OrderBy(Function(s) s).ToArray
                     End Function

        ' Matching ignores case: "bank" finds "Bank" and "Bank card".
        Assert.Equal({"Bank card/Credit/Work", "Bank/Savings account/Mail"}, search("bank", "", "All Groups"))
        ' Limiting the search to Work drops the Mail password.
        Assert.Equal({"Bank card/Credit/Work"}, search("bank", "", "Work"))
        Assert.Equal({"Bank/Savings account/Mail", "Forum/Savings forum/Work"}, search("", "savings", "All Groups"))
        ' Name and description must both match: Bank has a Savings description but its name lacks
        ' "for".
        Assert.Equal({"Forum/Savings forum/Work"}, search("for", "sav", "All Groups"))
        ' With neither a name nor a description every password of the group is found
        Assert.Equal({"Bank card/Credit/Work", "Forum/Savings forum/Work"}, search("", "", "Work"))
        Dim found As String() = Nothing
        ' No match gives one "Search" box, and the list, cleared first, stays empty.
        Assert.Equal({"Search"}, Answering(Sub() found = search("none", "", "All Groups")))
        Assert.Empty(found)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ASearchResultOpensForEditingOnlyForAnEditor()
        mPasswords.CreatePassword("Bank", _mail, "Savings", "bob", "pw1")
        ' Run once as an editor and once as a reader.
        For Each canEdit As Boolean In {True, False}
            Dim form As New frmSearch(canEdit)
            form.Show()
            form.txtName.Text = "Bank"
            form.btnSearch.PerformClick()
            form.ltvResults.Items(0).Selected = True
            Dim opened As frmPassword = Nothing
            Dim saving As Boolean
            ' OnDoubleClick is protected, so it is called through reflection to raise the list's
            ' DoubleClick.
            Answering(Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.ltvResults, {EventArgs.Empty}),
                      handler:=Sub(dialog)
                                   opened = dialog
                                   ' Read before Cancel closes and disposes the form.
                                   saving = opened.btnSave.Enabled
                                   opened.btnCancel.PerformClick()
                               End Sub)
            ' Load filled the fields from the database even though the group id passed was 0.
            Assert.Equal("bob", opened.txtUsername.Text)
            Assert.Equal(canEdit, saving)
            ' Disposed once closed, so the finalizer never disposes it
            Assert.True(opened.IsDisposed)
            form.Dispose()
        Next
    End Sub

End Class
