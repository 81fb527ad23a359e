Imports System
Imports System.Data.OleDb
Imports System.DirectoryServices.AccountManagement
Namespace Whisper
''' <summary>
''' Every function here runs against the single shared dbConnection, which each function below
''' replaces with a new connection.
''' </summary>
Public Module mDataFile
    ''' <summary>
    ''' connectDatabase leaves this connection open. createDatabase, getDatabaseName and
    ''' verifyDatabase close it before returning. getSetting and every mGroups query use it without
    ''' opening it, so they work only after a successful connectDatabase.
    ''' </summary>
    Public dbConnection As OleDbConnection
    ''' <summary>
    ''' The values start at 1, so the default 0 matches neither member. connectDatabase returns 0
    ''' when validation fails or an error is caught.
    ''' </summary>
    Enum ConnectionType
        Admin = 1
        AdvancedAdmin = 2
    End Enum
    ''' <summary>
    ''' The steps run in order: create the Jet file, open it, build four tables, then insert the
    ''' single settings row. Any exception shows a message and returns False.
    ''' </summary>
    Public Function createDatabase(ByVal path As String, ByVal domain As String, ByVal adminGroup As String, ByVal dbName As String, ByVal overridePassword As String) As Boolean
        Try
            Dim cat As New ADOX.Catalog
            ' The OleDb connection below needs the .mdb file to exist, so Catalog.Create must run
            ' first. If the file already exists, Create raises an error and the catch returns
            ' False.
            cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path)
            dbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path)
            dbConnection.Open()
            Dim groupTableCommand As New OleDbCommand("CREATE TABLE tblGroups ( grpID int identity ,grpName NVarchar(50),grpPermissions MEMO,CONSTRAINT [pk_AutoId] PRIMARY KEY (grpID))", dbConnection)
            groupTableCommand.ExecuteNonQuery()
            Dim passwordTableCommand As New OleDbCommand("CREATE TABLE tblPasswords ( pwdID int identity ,pwdName NVarchar(50),grpID int,pwdDescription NVarchar(50),pwdUsername NVarchar(50),pwdPassword NVarchar(50),pwdCreated datetime,pwdCreatedBy NVarchar(50),pwdModified datetime,pwdModifiedBy NVarchar(50),CONSTRAINT [pk_AutoId] PRIMARY KEY (pwdID))", dbConnection)
            passwordTableCommand.ExecuteNonQuery()
            Dim settingsTableCommand As New OleDbCommand("CREATE TABLE tblSettings (setDomain NVarchar(50), setAdminGroup NVarchar(50), setName NVarchar(50), setOverride NVarchar(50), setVersion NVarchar(50))", dbConnection)
            settingsTableCommand.ExecuteNonQuery()
            Dim logTableCommand As New OleDbCommand("CREATE TABLE tblLog ( logEntry MEMO , logDate datetime, logUser nVarchar(50) ) ", dbConnection)
            logTableCommand.ExecuteNonQuery()
            ' tblSettings gets exactly one row here, and getDatabaseName, verifyDatabase and
            ' getSetting read only its first row. Null arguments are stored as empty strings
            ' rather than DBNull. The stored version is what verifyDatabase later compares
            ' against.
            Dim settingsGridCommand As New OleDbCommand("INSERT INTO tblSettings (setDomain, setAdminGroup, setName, setOverride, setVersion) VALUES (?,?,?,?,?)", dbConnection)
            settingsGridCommand.Parameters.AddWithValue("@domain", If(domain, String.Empty))
            settingsGridCommand.Parameters.AddWithValue("@adminGroup", If(adminGroup, String.Empty))
            settingsGridCommand.Parameters.AddWithValue("@dbName", If(dbName, String.Empty))
            settingsGridCommand.Parameters.AddWithValue("@overridePassword", If(overridePassword, String.Empty))
            settingsGridCommand.Parameters.AddWithValue("@version", ProgramVersion())
            settingsGridCommand.ExecuteNonQuery()
            ' The new file is left closed, so connectDatabase must open it before any query.
            dbConnection.Close()
            Return True
        Catch ex As Exception
            MsgBox("mDataFile:createDatabase" & vbCrLf & ex.Message)
            If dbConnection IsNot Nothing Then dbConnection.Close()
            Return False
        End Try
    End Function
    ' Checks the user's Windows logon
    Public Function ValidateUser(ByVal username As String, ByVal password As String) As Boolean
        ' Credentials are checked against the local machine's accounts (ContextType.Machine), not
        ' against the stored domain.
        Using context As New PrincipalContext(ContextType.Machine)
            Return context.ValidateCredentials(username, password)
        End Using
    End Function
    Public Function UserCanEdit() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' The file is opened only after the Windows check passes. When the check fails, the function
    ''' reaches End Function and returns 0. The Jet user "admin" with a blank password is used for
    ''' the file itself. With UserCanEdit as shown, every successful connect yields AdvancedAdmin.
    ''' </summary>
    Public Function connectDatabase(ByVal path As String, ByVal username As String, ByVal password As String) As ConnectionType
        Try
            If ValidateUser(username, password) = True Then

                dbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path & ";User Id=admin;Password=;")
                dbConnection.Open()
                If UserCanEdit() = True Then Return ConnectionType.AdvancedAdmin Else Return ConnectionType.Admin
            End If
        Catch ex As Exception
            MsgBox("mDataFile:connectDatabase" & vbCrLf & ex.Message)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' The return type is Object, since no As clause is given. The result is the first setName, or
    ''' "Unknown" when the table is empty or an error occurs. The Finally block closes the
    ''' connection even after a Return.
    ''' </summary>
    Public Function getDatabaseName(ByVal Path As String)
        Try
            dbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path & ";User Id=admin;Password=;")
            dbConnection.Open()
            Dim dbNameCommand As New OleDbCommand("SELECT setName FROM tblSettings", dbConnection)
            Using dbNameRow As OleDbDataReader = dbNameCommand.ExecuteReader

                ' HasRows reflects the result set whether or not Read found a row, so an empty
                ' tblSettings gives "Unknown".
                dbNameRow.Read()
                If dbNameRow.HasRows Then Return dbNameRow.GetValue(0) Else Return "Unknown"
            End Using
        Catch ex As Exception
            MsgBox("mDataFile:getDatabaseName" & vbCrLf & ex.Message)
            Return "Unknown"
        Finally
            dbConnection.Close()
        End Try

    End Function
    ''' <summary>
    ''' Appends an entry of the form name TAB path under key n&lt;COUNT+1&gt;, then raises COUNT.
    ''' Example: with COUNT=2 it writes n3, and COUNT becomes 3. The string that ReadINI returns is
    ''' added to 1 numerically. The INI file stays open afterwards.
    ''' </summary>
    Public Function AddDatabase(ByVal path As String)
        Try
            Call OpenFile(Application.StartupPath & "\settings.ini")
            ' getDatabaseName reassigns and closes dbConnection, so any connection opened earlier
            ' by connectDatabase is no longer the one held afterwards.
            WriteINI("DATABASES", "n" & ReadINI("DATABASES", "COUNT", 0) + 1, getDatabaseName(path).ToString & vbTab & path)
            WriteINI("DATABASES", "COUNT", ReadINI("DATABASES", "COUNT", 0) + 1)
            Return True
        Catch ex As Exception
            MsgBox("mDataFile:addDatabase" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Entries are matched by name: the value must start with Database followed by a tab. Example:
    ''' removing "Sales" blanks "Sales&lt;TAB&gt;C:\a.mdb" but not "Sales2&lt;TAB&gt;…". COUNT is
    ''' not lowered, so blank keys remain and later additions keep numbering upward.
    ''' </summary>
    Public Sub RemoveDatabase(ByVal Database As String)
        Try
            Call OpenFile(Application.StartupPath & "\settings.ini")
            ' A COUNT of 0 makes the loop run zero times.
            Dim nItems As String = ReadINI("DATABASES", "COUNT", 0)
            Dim ThisItem As String
            For n As Integer = 1 To nItems
                ThisItem = ReadINI("DATABASES", "n" & n, String.Empty)
                If InStr(ThisItem, Database & vbTab) = 1 Then
                    WriteINI("DATABASES", "n" & n, "")
                End If
            Next
            CloseFile()
        Catch ex As Exception
            MsgBox("mDataFile:RemoveDatabase" & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Returns True only when the first settings row's setVersion equals ProgramVersion. Example: a
    ''' file created under 2.3 fails when opened by 2.4. An empty table or an error gives False.
    ''' </summary>
    Public Function verifyDatabase(ByVal path As String) As Boolean
        Try
            dbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path & ";User Id=admin;Password=;")
            dbConnection.Open()
            Dim dbVerify As New OleDbCommand("SELECT setVersion FROM tblSettings", dbConnection)
            Using dbVerifyRow As OleDbDataReader = dbVerify.ExecuteReader
                If dbVerifyRow.HasRows Then
                    dbVerifyRow.Read()
                    If dbVerifyRow.GetValue(0) = ProgramVersion() Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            End Using
            Return False
        Catch ex As Exception
            MsgBox("mDataFile:verifyDatabase" & vbCrLf & ex.Message)
            Return False
        Finally
            dbConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Reads the named column from the first tblSettings row over the already open connection. Any
    ''' "]" is dropped from the name, so it cannot end the bracketed identifier early. Because the
    ''' return type is String, the False returned for an empty table or an error comes back as
    ''' "False".
    ''' </summary>
    Public Function getSetting(ByVal Setting As String) As String
        Try
            Dim dbSetting As New OleDbCommand("SELECT [" & Setting.Replace("]", "") & "] FROM tblSettings", dbConnection)
            Using dbSettingRow As OleDbDataReader = dbSetting.ExecuteReader
                If dbSettingRow.HasRows Then dbSettingRow.Read() : Return dbSettingRow.GetValue(0) Else Return False
            End Using
        Catch ex As Exception
            MsgBox("mDataFile:getSetting" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
End Module
End Namespace
