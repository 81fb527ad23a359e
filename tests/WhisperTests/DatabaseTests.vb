''' <summary>
''' Creating, adding, removing a database and logging in, as the login window does them.
''' </summary>
Public Class DatabaseTests

    ''' <summary>
    ''' The program folder, where these tests read settings.ini from.
    ''' </summary>
    Private ReadOnly _folder As String = ProgramFolder()

    Private Function Login() As frmLogin
        ' Setting the My.Forms default instance to Nothing disposes the old login window. The next
        ' access builds a new one, whose Load lists the databases as they are now.
        My.MyProject.Forms.frmLogin = Nothing
        Dim form As frmLogin = My.MyProject.Forms.frmLogin
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub CreateMakesTheDatabaseWithItsSettingsAndPreselectsIt()
        ' A fresh random folder, so the created file cannot already exist from another run.
        Dim location As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(location)
        Dim form As New frmNewDatabase
        form.Show()
        form.txtName.Text = "My DB-1"
        form.txtLocation.Text = location
        form.txtDomain.Text = "CORP"
        form.txtAdminGroup.Text = "Admins"
        form.txtOverridePassword.Text = "override"
        form.btnSave.PerformClick()

        ' The file takes the letters and digits of the name
        Dim file As String = Path.Combine(location, "MyDB1.mdb")
        ' "My DB-1" loses its space and hyphen, giving MyDB1.mdb.
        Assert.True(IO.File.Exists(file))
        Assert.True(mDataFile.verifyDatabase(file))
        Assert.Equal("My DB-1", mDataFile.getDatabaseName(file))
        ' getSetting takes no file, so it reads from the database connected here and must come
        ' after connectDatabase.
        mDataFile.connectDatabase(file, User, Password)
        Assert.Equal("CORP", mDataFile.getSetting("setDomain"))
        Assert.Equal("Admins", mDataFile.getSetting("setAdminGroup"))
        Assert.Equal("override", mDataFile.getSetting("setOverride"))
        ' The stored version is the program's own; a database holding another version fails
        ' verifyDatabase, as VerifyRefusesAnotherVersionAndAnotherFile shows.
        Assert.Equal(mFunctions.ProgramVersion(), mDataFile.getSetting("setVersion"))

        ' The login window opens anew, listing the database and preselecting it
        Dim login As frmLogin = My.MyProject.Forms.frmLogin
        Assert.True(login.Visible)
        Assert.Equal("My DB-1", login.cbxDatabase.Text)
        login.Hide()
    End Sub

    <Fact>
    Public Sub CreateRefusesAnExistingFile()
        ' The same name in the same folder as a database already made, so the new file would
        ' collide with it.
        Dim file As String = NewDatabase("Twice")
        Dim form As New frmNewDatabase
        form.Show()
        form.txtName.Text = "Twice"
        form.txtLocation.Text = Path.GetDirectoryName(file)
        ' One message box, captioned "Create Database", and the window stays open instead of
        ' closing.
        Assert.Equal({"Create Database"}, Answering(Sub() form.btnSave.PerformClick()))
        Assert.True(form.Visible)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub AddListsAVerifiedDatabaseAndRemoveTakesItOff()
        Dim file As String = NewDatabase("Accounts")
        Assert.True(mDataFile.verifyDatabase(file))
        mDataFile.AddDatabase(file)
        ' A repeated entry is listed once and blanked in settings.ini
        mDataFile.AddDatabase(file)
        ' "Accounts Old" begins with "Accounts", so the delete below can show that a longer name
        ' sharing it survives.
        mDataFile.AddDatabase(NewDatabase("Accounts Old"))

        Dim form As frmLogin = Login()
        ' The duplicate appears once, and the order is the order of adding.
        Assert.Equal({"Accounts", "Accounts Old"}, form.cbxDatabase.Items.Cast(Of String))
        mFileAccess.OpenFile(Path.Combine(_folder, "settings.ini"))
        ' A blank answer rather than the default "missing" shows that the key of the duplicate
        ' entry is still there but empty.
        Assert.Equal("", mFileAccess.ReadINI("DATABASES", "n2", "missing"))

        form.cbxDatabase.Text = "Accounts"
        form.btnDelete.PerformClick()
        ' Only the entry of that name goes
        Assert.Equal({"Accounts Old"}, form.cbxDatabase.Items.Cast(Of String))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub VerifyRefusesAnotherVersionAndAnotherFile()
        Dim file As String = NewDatabase()
        ' Changes the stored version through the connection mDataFile holds, so the file no longer
        ' matches the program version.
        Dim command As New Data.OleDb.OleDbCommand("UPDATE tblSettings SET setVersion = ?", mDataFile.dbConnection)
        ' The stub binds by position to the one "?", so the parameter name plays no part.
        command.Parameters.AddWithValue("@version", "0.1")
        command.ExecuteNonQuery()
        Assert.False(mDataFile.verifyDatabase(file))

        Dim text As String = Path.Combine(Path.GetDirectoryName(file), "notes.mdb")
        ' A text file with the .mdb ending, so only its content can make verifyDatabase refuse it.
        IO.File.WriteAllText(text, "not a database")
        Dim result As Boolean
        ' Exactly one message box is shown for the unreadable file, and the result is still False.
        Assert.Single(Answering(Sub() result = mDataFile.verifyDatabase(text)))
        Assert.False(result)
    End Sub

    <Fact>
    Public Sub LoginChecksTheWindowsLogonAndOpensTheMainWindow()
        Dim file As String = NewDatabase("Office")
        mDataFile.AddDatabase(file)
        Dim form As frmLogin = Login()
        form.cbxDatabase.Text = "Office"
        form.txtUsername.Text = User

        form.txtPassword.Text = "wrong"
        ' A wrong password shows one "Invalid Password" box and leaves the login window open.
        Assert.Equal({"Invalid Password"}, Answering(Sub() form.btnLogin.PerformClick()))
        Assert.True(form.Visible)

        form.txtPassword.Text = Password
        ' The main window opens and the database's domain is shown
        My.MyProject.Forms.frmMain = Nothing
        ' A successful login shows exactly one message box.
        Assert.Single(Answering(Sub() form.btnLogin.PerformClick()))
        Assert.True(My.MyProject.Forms.frmMain.Visible)
        Assert.False(form.Visible)
        My.MyProject.Forms.frmMain.Hide()
        mFileAccess.OpenFile(Path.Combine(_folder, "settings.ini"))
        ' The chosen database's name is kept under SETTINGS as LAST DATABASE.
        Assert.Equal("Office", mFileAccess.ReadINI("SETTINGS", "LAST DATABASE"))
    End Sub

End Class
