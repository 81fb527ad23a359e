Imports System.IO
Namespace Whisper
Public Class frmNewDatabase

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' ----------------------------------------------------------------
        ' Purpose: Save the database
        ' ----------------------------------------------------------------

        Dim mch As VBScript_RegExp_55.Match       ' Holds the current match in the loop
        Dim mcc As VBScript_RegExp_55.MatchCollection    ' Holds the results of the regexp search
        Dim mre As VBScript_RegExp_55.RegExp   ' Holds the regular expression object
        Dim mOutput As String = String.Empty
        mre = New VBScript_RegExp_55.RegExp
        With mre
            .IgnoreCase = True
            .Global = True    ' Set the regexp to search for every possible match
            .Pattern = "[a-zA-Z0-9]"    ' Match every letter and digit
        End With
        ' Only letters and digits from the name are kept for the file name, so "My DB-1" becomes
        ' "MyDB1.mdb".
        mcc = mre.Execute(txtName.Text)    ' Store the search results

        For Each mch In mcc
            ' Add each match found to the output
            mOutput += mch.Value
        Next

        If txtName.Text.Length = 0 Then
            ' They haven't entered a name
            MessageBox.Show("Please enter a name for this database!", "Create Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtName.Select()
        ElseIf txtLocation.Text.Length = 0 Or Not Directory.Exists(txtLocation.Text) Then
            ' They haven't selected a valid directory
            MessageBox.Show("Please select a valid folder to save this database into!", "Create Database", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLocation.Select()
        ElseIf File.Exists(txtLocation.Text & "\" & mOutput & ".mdb") Then
            ' A database with this name already exists in this folder
            MessageBox.Show("A database already exists at this location with the same name!", "Create Database", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLocation.Select()
        Else
            ' The file path uses the filtered name, while the name as typed is passed on
            ' unchanged.
            If mDataFile.createDatabase(txtLocation.Text & "\" & mOutput & ".mdb", txtDomain.Text, txtAdminGroup.Text, txtName.Text, txtOverridePassword.Text) Then
                ' Success, so add the database to the database file
                mDataFile.AddDatabase(txtLocation.Text & "\" & mOutput & ".mdb")

                ' Save it into the settings file to use it as the last database next time
                mFileAccess.OpenFile(Application.StartupPath & "\settings.ini")
                ' The name as typed, which is how the login window lists it.
                mFileAccess.WriteINI("SETTINGS", "LAST DATABASE", txtName.Text)

                ' Bring back the login form
                frmLogin.Close()
                ' Close comes before Show so the login form opens anew instead of just being made
                ' visible again.
                frmLogin.Show()
                Me.Close()
            End If

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' ----------------------------------------------------------------
        ' Purpose: Go back to the login form
        ' ----------------------------------------------------------------

        frmLogin.Show()
        Me.Close()

    End Sub

    Private Sub btnBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFolder.Click
        fbdFolder.ShowDialog()
        ' If the dialog is cancelled, SelectedPath keeps its last value, which is empty the first
        ' time.
        txtLocation.Text = fbdFolder.SelectedPath
    End Sub

    Private Sub frmNewDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The user's own domain is offered alongside the "Local" item set in the designer.
        txtDomain.Items.Add(Environment.UserDomainName)
    End Sub
End Class
End Namespace
