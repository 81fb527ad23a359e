Namespace Whisper
Module mPasswords

    ''' <summary>
    ''' Any grpChangeID above zero (for example 4) moves row pwdID into group 4 and keeps the row.
    ''' The default -1, or 0, deletes the row instead. Returns True when the command ran, and False
    ''' after showing the error in a message box. The dbConnection that every function here uses
    ''' must already be open.
    ''' </summary>
    Function DeletePassword(ByVal pwdID As Integer, Optional ByVal grpChangeID As Integer = -1)
        Try
            If grpChangeID > 0 Then
                'change group of password
                Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("UPDATE tblPasswords " _
                                                                & "SET grpID = " & grpChangeID _
                                                                & " WHERE pwdID = " & pwdID _
                                                                , dbConnection)
                ' A pwdID with no matching row is not an error: ExecuteNonQuery affects zero rows
                ' and the function still returns True.
                dbCmd.ExecuteNonQuery()
            Else
                'delete a password
                Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("DELETE FROM tblPasswords " _
                                                                & "WHERE pwdID = " & pwdID _
                                                                , dbConnection)
                dbCmd.ExecuteNonQuery()
            End If
            Return True
        Catch ex As Exception
            MsgBox("mPasswords:DeletePassword" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites every editable column of row pwdID. OLE DB binds question marks strictly by
    ''' position, so the AddWithValue calls below must follow their order in the SQL: name,
    ''' description, username, password, modified time, modified by. grpID and pwdID are numbers
    ''' joined into the text itself.
    ''' </summary>
    Function EditPassword(ByVal pwdID As Integer, ByVal pwdName As String, ByVal grpID As Integer, ByVal pwdDescription As String, ByVal pwdUsername As String, ByVal pwdPassword As String)
        Try
            'alter a password
            Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("UPDATE tblPasswords " _
                            & "SET pwdName = ?" _
                            & ", grpID = " & grpID _
                            & ", pwdDescription = ?" _
                            & ", pwdUsername = ?" _
                            & ", pwdPassword = ?" _
                            & ", pwdModified = ?" _
                            & ", pwdModifiedBy = ?" _
                            & " WHERE pwdID = " & pwdID _
                            , dbConnection)
            ' If(x, String.Empty) turns a Nothing argument into an empty string, so no null
            ' reaches the column.
            dbCmd.Parameters.AddWithValue("?", If(pwdName, String.Empty))
            dbCmd.Parameters.AddWithValue("?", If(pwdDescription, String.Empty))
            dbCmd.Parameters.AddWithValue("?", If(pwdUsername, String.Empty))
            dbCmd.Parameters.AddWithValue("?", If(pwdPassword, String.Empty))
            ' The modified time is stored as the text CStr makes of the current UTC time,
            ' formatted under the current culture.
            dbCmd.Parameters.AddWithValue("?", CStr(Now().ToUniversalTime))
            ' My.User.Name gives the name of the user the program runs as, or an empty string if
            ' it is Nothing.
            dbCmd.Parameters.AddWithValue("?", If(My.User.Name, String.Empty))
            dbCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox("mPasswords:EditPassword" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts a new row and returns the pwdID the database assigned to it, or False if anything
    ''' failed. ImportCSV compares the result with False to count failures. The created and modified
    ''' columns receive the same time and user.
    ''' </summary>
    Function CreatePassword(ByVal pwdName As String, ByVal grpID As Integer, ByVal pwdDescription As String, ByVal pwdUsername As String, ByVal pwdPassword As String)
        Try
            ' Now is read once, so pwdCreated and pwdModified get exactly the same value; two
            ' separate Now calls could differ.
            Dim nowTime As DateTime = Now()
            ' grpID is written into the text as a quoted literal; all other values are bound
            ' through the eight question marks in column order.
            Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("INSERT INTO tblPasswords (pwdName, grpID, pwdDescription, pwdUsername, pwdPassword, pwdCreated, pwdCreatedBy, pwdModified, pwdModifiedBy) " _
                                & " VALUES (?,'" _
                                & grpID & "',?,?,?,?,?,?,?)", _
                                dbConnection)
            ' Eight parameters fill eight placeholders in order: name, description, username,
            ' password, created time, created by, modified time, modified by.
            dbCmd.Parameters.AddWithValue("?", If(pwdName, String.Empty))
            dbCmd.Parameters.AddWithValue("?", If(pwdDescription, String.Empty))
            dbCmd.Parameters.AddWithValue("?", If(pwdUsername, String.Empty))
            dbCmd.Parameters.AddWithValue("?", If(pwdPassword, String.Empty))
            dbCmd.Parameters.AddWithValue("?", CStr(nowTime.ToUniversalTime))
            dbCmd.Parameters.AddWithValue("?", If(My.User.Name, String.Empty))
            dbCmd.Parameters.AddWithValue("?", CStr(nowTime.ToUniversalTime))
            dbCmd.Parameters.AddWithValue("?", If(My.User.Name, String.Empty))
            dbCmd.ExecuteNonQuery()
            'get the last pwdID added
            dbCmd = New OleDb.OleDbCommand("SELECT @@IDENTITY", _
                                    dbConnection)
            Using dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
                dbReader.Read()
                ' Returning inside Using still disposes the reader before the value leaves the
                ' function.
                Return dbReader.GetValue(0)
            End Using
        Catch ex As Exception
            MsgBox("mPasswords:CreatePassword" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the columns of one row as an ArrayList in table column order, because of SELECT *.
    ''' Callers must index it by position, so a change to the table layout shifts those indexes.
    ''' </summary>
    Function GetPassword(ByVal pwdID As Integer)
        Dim pwdArray As ArrayList = New ArrayList
        Try
            Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("SELECT * FROM tblPasswords " _
                & "WHERE pwdID=" & pwdID _
                , dbConnection)
            Using dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
                ' The result of Read is not checked. If pwdID matches no row, GetValue throws, the
                ' catch shows the message and Nothing is returned.
                dbReader.Read()
                For i = 0 To dbReader.FieldCount - 1
                    pwdArray.Add(dbReader.GetValue(i))
                Next
            End Using
            Return pwdArray
        Catch ex As Exception
            MsgBox("mPasswords:GetPassword" & vbCrLf & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns one string per row of group grpID, with the row's column values joined by tabs. For
    ''' example, columns 7, Mail, 2 give "7", tab, "Mail", tab, "2". An empty group gives an empty
    ''' ArrayList; an error gives Nothing.
    ''' </summary>
    Function GetPasswords(ByVal grpID As Integer)
        Dim pwdArray As ArrayList = New ArrayList
        Try
            Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("SELECT * FROM tblPasswords WHERE grpID=" & grpID, dbConnection)
            Using dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
                Do While dbReader.Read
                    Dim pwdString As String = String.Empty
                    For i = 0 To dbReader.FieldCount - 1
                        pwdString = pwdString & dbReader.GetValue(i)
                        ' The tab goes only between fields, never after the last, so splitting on
                        ' vbTab gives FieldCount parts as long as no value contains a tab.
                        If i <> dbReader.FieldCount - 1 Then
                            pwdString = pwdString & vbTab
                        End If
                    Next
                    pwdArray.Add(pwdString)
                Loop
            End Using
            Return pwdArray
        Catch ex As Exception
            MsgBox("mPasswords:GetPasswords" & vbCrLf & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns an open reader over pwdName, pwdDescription, grpID and pwdID in that order, or
    ''' Nothing when no row matches or an error occurs. The caller takes over the reader and must
    ''' close it.
    ''' </summary>
    Function SearchPasswords(ByVal schName As String, ByVal schDescription As String, ByVal grpID As Integer) As OleDb.OleDbDataReader
        Try
            Dim dbCmdText As String

            ' A grpID above zero limits the search to that group and ends with AND so that a
            ' further condition can follow. Zero or less searches all groups.
            If grpID > 0 Then
                dbCmdText = "SELECT pwdName,pwdDescription,grpID,pwdID " _
                            & "FROM tblPasswords " _
                            & "WHERE grpID=" & grpID & " AND "
            Else
                dbCmdText = "SELECT pwdName,pwdDescription,grpID,pwdID " _
                            & "FROM tblPasswords " _
                            & "WHERE "
            End If

            ' Both strings are read through .Length, so pass String.Empty, not Nothing, for an
            ' unused filter; Nothing would throw and end in the catch.
            If schName.Length > 0 Then
                dbCmdText = dbCmdText & " pwdName LIKE ? "
                If schDescription.Length > 0 Then
                    dbCmdText = dbCmdText & " AND "
                End If
            End If

            ' The clause always ends with a condition. With grpID 3 and only a description, the
            ' text becomes "... WHERE grpID=3 AND  pwdDescription LIKE ? ". With neither string,
            ' "1=1" completes the trailing WHERE or AND.
            If schDescription.Length > 0 Then
                dbCmdText = dbCmdText & " pwdDescription LIKE ? "
            ElseIf schName.Length = 0 Then
                'nothing to match, every password
                dbCmdText = dbCmdText & " 1=1 "
            End If

            Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(dbCmdText, dbConnection)
            ' Parameters are added in the order their placeholders were appended, name first. The
            ' surrounding % lets the term match anywhere: "mail" finds "Gmail account".
            If schName.Length > 0 Then
                dbCmd.Parameters.AddWithValue("?", "%" & schName & "%")
            End If
            If schDescription.Length > 0 Then
                dbCmd.Parameters.AddWithValue("?", "%" & schDescription & "%")
            End If
            Dim dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
            ' HasRows consumes no row, so the returned reader still starts before the first
            ' record.
            If dbReader.HasRows = True Then
                Return dbReader
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox("mPasswords:SearchPasswords" & vbCrLf & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Strips at most one double quote from each end: a quoted abc becomes abc, and a lone opening
    ''' quote is also removed. An empty string comes back unchanged, and a single quote character
    ''' becomes empty.
    ''' </summary>
    Function CleanCSV(ByVal str As String)
        If Left(str, 1) = Chr(34) Then
            str = Right(str, Len(str) - 1)
        End If
        If Right(str, 1) = Chr(34) Then
            str = Left(str, Len(str) - 1)
        End If
        Return str
    End Function

    ''' <summary>
    ''' Reads the file line by line, splits each line on commas and creates one password per line in
    ''' group grpId. Fields are taken in the order name, description, username, password, and a
    ''' missing username or password becomes "NONE". Each line's outcome is appended to
    ''' frmImport.txtLog, followed by a final count. Returns True when the whole file was processed
    ''' and Nothing if an exception was thrown.
    ''' </summary>
    Function ImportCSV(ByVal fileName As String, ByVal grpId As Integer)
        'import a CSV file and convert it into passwords
        Try
            Dim csvReader As System.IO.StreamReader = New System.IO.StreamReader(fileName)
            Dim csvLine As String
            Dim cntLineFail As Integer
            Dim cntLineSucc As Integer
            Do While Not csvReader.EndOfStream
                csvLine = csvReader.ReadLine
                ' Split returns at least one element even for an empty line, so a blank line
                ' reaches the name check below and counts as a failure.
                If UBound(Split(csvLine, ",")) >= 0 Then
                    If Trim(Split(csvLine, ",")(0)) = String.Empty Then
                        'no name field, fail
                        frmImport.txtLog.Text = frmImport.txtLog.Text & vbCrLf & "No name specified for '" & csvLine & "', not imported."
                        cntLineFail += 1
                    Else
                        ' UBound equals the number of commas: "Mail,Work,bob" has UBound 2 and
                        ' takes the no-password branch. Fields after the fourth are ignored, so
                        ' "a,b,c,d,e" imports with password "d".
                        Select Case UBound(Split(csvLine, ","))
                            Case 0 'only a name, create a blank password
                                frmImport.txtLog.Text = frmImport.txtLog.Text & vbCrLf & "No username and password for '" & csvLine _
                                                        & "', please update manually."
                                ' Only a CreatePassword result equal to False counts as a failure;
                                ' any other result counts as a success.
                                If CreatePassword(CleanCSV(Split(csvLine, ",")(0)), grpId, String.Empty, "NONE", "NONE") = False Then cntLineFail += 1 Else cntLineSucc += 1
                            Case 1
                                frmImport.txtLog.Text = frmImport.txtLog.Text & vbCrLf & "No username and password for '" & csvLine _
                                                        & "', please update manually."
                                If CreatePassword(CleanCSV(Split(csvLine, ",")(0)), grpId, CleanCSV(Split(csvLine, ",")(1)), "NONE", "NONE") = False Then cntLineFail += 1 Else cntLineSucc += 1
                            Case 2 'no password specified
                                frmImport.txtLog.Text = frmImport.txtLog.Text & vbCrLf & "No password for '" & csvLine & "', please update manually."
                                If CreatePassword(CleanCSV(Split(csvLine, ",")(0)), grpId, CleanCSV(Split(csvLine, ",")(1)), CleanCSV(Split(csvLine, ",")(2)), "NONE") = False Then cntLineFail += 1 Else cntLineSucc += 1
                            Case Is >= 3 'name, description username, password fine
                                frmImport.txtLog.Text = frmImport.txtLog.Text & vbCrLf & "'" & csvLine & "', imported successfully."
                                If CreatePassword(CleanCSV(Split(csvLine, ",")(0)), grpId, CleanCSV(Split(csvLine, ",")(1)), CleanCSV(Split(csvLine, ",")(2)), CleanCSV(Split(csvLine, ",")(3))) = False Then cntLineFail += 1 Else cntLineSucc += 1
                            Case Else
                                frmImport.txtLog.Text = frmImport.txtLog.Text & vbCrLf & "'" & csvLine & "', not enough fields."
                                cntLineFail += 1
                        End Select
                    End If
                End If
            Loop
            csvReader.Close()
            ' The totals count only lines that reached a create or a name check, so they match the
            ' number of lines read.
            frmImport.txtLog.Text = frmImport.txtLog.Text & vbCrLf & "Imported " & cntLineSucc & " passwords and " & cntLineFail & " failed."
            Return True
        Catch ex As Exception
            MsgBox("mPasswords:ImportCSV" & vbCrLf & ex.Message)
            Return Nothing
        End Try
    End Function

End Module
End Namespace
