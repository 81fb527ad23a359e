' The program's modules keep one open database and its forms have default instances, so the tests
' run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's folder, a new database made by the program's own
''' createDatabase, and answers to the dialogs that the code under test opens.
''' </summary>
Friend Module TestSupport

    Friend Const User As String = "alice"
    Friend Const Password As String = "s3cret"

    ' Application.StartupPath, where the program keeps settings.ini, dictionary.txt and its logs; under
    ' the test runner it is the runner's own folder, so the tests lay these out there.
    Friend Function ProgramFolder() As String
        Dim folder As String = Application.StartupPath
        Directory.CreateDirectory(Path.Combine(folder, "logs"))
        If Not File.Exists(Path.Combine(folder, "dictionary.txt")) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dictionary.txt"), Path.Combine(folder, "dictionary.txt"))
        File.Delete(Path.Combine(folder, "settings.ini"))
        ' The logon stand-in's accounts file beside the program
        File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt"), User & vbTab & Password & vbLf)
        Return folder
    End Function

    ' Creates a database in a new folder and connects to it as the login window does.
    Friend Function NewDatabase(Optional ByVal name As String = "Test") As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim file As String = folder & "\" & name & ".mdb"
        Assert.True(mDataFile.createDatabase(file, "Local", "Admins", name, "override"))
        Assert.Equal(mDataFile.ConnectionType.AdvancedAdmin, mDataFile.connectDatabase(file, User, Password))
        Return file
    End Function

    ' A fresh main window, shown and listing the groups of the open database.
    Friend Function OpenMain() As frmMain
        My.MyProject.Forms.frmMain = Nothing
        Dim main As frmMain = My.MyProject.Forms.frmMain
        main.Show()
        Return main
    End Function

    Friend Function SelectGroup(ByVal main As frmMain, ByVal name As String) As Integer
        Dim item As ListViewItem = main.ltvGroups.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name)
        item.Selected = True
        Return item.Tag
    End Function

    ' Runs the action and answers each dialog that it opens: by the handler where one is given,
    ' otherwise by typing the answer into its text boxes and pressing its accept button (OK, Yes).
    ' Returns the captions of the dialogs answered.
    Friend Function Answering(ByVal action As Action, Optional ByVal answer As String = Nothing, Optional ByVal handler As Action(Of Form) = Nothing) As List(Of String)
        Dim answered As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal And Not answered.Contains(f)).ToArray
                                       answered.Add(dialog)
                                       If handler IsNot Nothing Then
                                           handler(dialog)
                                       Else
                                           For Each box As TextBox In dialog.Controls.OfType(Of TextBox)
                                               box.Text = answer
                                           Next
                                           dialog.AcceptButton.PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return answered.Select(Function(f) f.Text).ToList
    End Function

End Module
