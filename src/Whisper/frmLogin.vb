' Login window that lists saved databases from the DATABASES section of settings.ini, where each
' "n<i>" entry holds a display name and a path separated by a tab. LoadDatabases fills the combo
' box and databaseLocation in the same order, so a combo index also indexes the path list. Logging
' in passes the selected path and credentials to connectDatabase and branches on the returned
' ConnectionType. Add and delete change the ini entries and then call LoadDatabases to rebuild
' both lists.
Namespace Whisper
Public Class frmLogin
    Dim databaseCount As Integer
    ''' <summary>
    ''' Paths, kept in step with cbxDatabase.Items so that item i's path is databaseLocation(i).
    ''' </summary>
    Dim databaseLocation As New ArrayList
    Dim databaseName As String = String.Empty


    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        '' database code
        If cbxDatabase.Text <> "" Or cbxDatabase.Text.EndsWith("...") Then
            ' The path comes from SelectedIndex, not from the typed text, which relies on the two
            ' lists staying aligned.
            Dim loginResult As Integer = connectDatabase(databaseLocation(cbxDatabase.SelectedIndex), txtUsername.Text, txtPassword.Text)
            ' AdvancedAdmin means logged in, Admin means the database has no users yet, and any
            ' other value is treated as a wrong password.
            Select Case loginResult
                Case ConnectionType.AdvancedAdmin ' success
                    frmMain.Show()
                    MsgBox(getSetting("setDomain"))
                    ' The file is reopened before writing so that WriteINI targets settings.ini;
                    ' the stored display name is what frmLogin_Load puts back into the combo box.
                    OpenFile(Application.StartupPath & "\settings.ini")
                    WriteINI("SETTINGS", "LAST DATABASE", cbxDatabase.Text)
                    Me.Close()
                Case ConnectionType.Admin ' no users exist
                    Dim searchForm As New frmSearch(False)
                    searchForm.Show()
                    Me.Close()
                Case Else ' incorrect password
                    MessageBox.Show("Invalid domain password, please try again!", _
                                    "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Select

        Else
            MessageBox.Show("Please select a database!", "Select Database", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub cbxDatabase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDatabase.SelectedIndexChanged
        databaseName = cbxDatabase.Text
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDatabases()

        'last database
        Try
            ' Any failure reading the last database is ignored, so the form still opens.
            cbxDatabase.Text = ReadINI("SETTINGS", "LAST DATABASE", String.Empty)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub LoadDatabases()
        Dim intCount As Integer
        Dim duplicateCheck As New ArrayList
        ' open the settings.ini
        If System.IO.File.Exists(Application.StartupPath & "\settings.ini") Then

            ' Both lists are cleared together to keep their indexes matched.
            cbxDatabase.Items.Clear()             'clear the combo list
            databaseLocation.Clear()
            OpenFile(Application.StartupPath & "\settings.ini") ' open the ini file.

            ' A missing COUNT key gives 0, so the loop loads nothing.
            databaseCount = ReadINI("DATABASES", "COUNT", 0)    ' read the amount of databases saved.
            For intCount = 1 To databaseCount                   ' loop through the list a load
                databaseName = ReadINI("DATABASES", "n" & intCount, String.Empty)
                ' Duplicates are matched on the whole lowercased line, name and path. For example,
                ' if n3 equals n1 apart from case, n3 is blanked in the ini and skipped.
                If duplicateCheck.Contains(databaseName.ToLower) Then
                    WriteINI("DATABASES", "n" & intCount, "")
                    Continue For
                ElseIf databaseName <> Nothing Then
                    Try
                        ' If a line has no tab, index 1 throws before either list is changed, so
                        ' the lists stay aligned.
                        databaseLocation.Add(databaseName.Split(vbTab)(1))
                        cbxDatabase.Items.Add(databaseName.Split(vbTab)(0))
                        duplicateCheck.Add(databaseName.ToLower)

                    Catch ex As Exception
                        MessageBox.Show("Problem loading database: " & databaseName & vbNewLine & ex.Message, "Error Loading Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                End If
            Next

        End If
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        RemoveDatabase(cbxDatabase.Text)
        LoadDatabases()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ofdFile.FileName = String.Empty
        ofdFile.ShowDialog()
        If ofdFile.FileName <> String.Empty Then
            ' The file is checked with verifyDatabase before it is stored.
            If verifyDatabase(ofdFile.FileName) And (ofdFile.FileName <> Nothing) Then
                AddDatabase(ofdFile.FileName)
                LoadDatabases()
            Else
                MessageBox.Show(ofdFile.FileName & " is not a valid Whisper v" & ProgramVersion() & " database!", "Incorrect Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        ' Not modal: Mono keeps a form open while it owns a modal dialog, so the save could not close and
        ' reopen this window
        frmNewDatabase.Show()

    End Sub

End Class
End Namespace
